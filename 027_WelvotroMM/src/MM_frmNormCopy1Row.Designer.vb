<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class MM_frmNormCopy1Row
    Inherits Libs.JS_Form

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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MM_frmNormCopy1Row))
        Me.DockManager1 = New DevExpress.XtraBars.Docking.DockManager(Me.components)
        Me.DockPanel1 = New DevExpress.XtraBars.Docking.DockPanel()
        Me.DockPanel1_Container = New DevExpress.XtraBars.Docking.ControlContainer()
        Me.JS_FindBar1 = New Welvotro.Libs.JS_FindBar()
        Me.JS_PanelControl1 = New Welvotro.Libs.JS_PanelControl()
        Me.txtUMID3 = New Welvotro.Libs.JS_TextBox()
        Me.nudQtyUM3 = New Welvotro.Libs.JS_CalcEdit()
        Me.JS_Label5 = New Welvotro.Libs.JS_Label()
        Me.nudQtyUM2 = New Welvotro.Libs.JS_CalcEdit()
        Me.nudQtyUM1 = New Welvotro.Libs.JS_CalcEdit()
        Me.LabelControl8 = New Welvotro.Libs.JS_Label()
        Me.LabelControl7 = New Welvotro.Libs.JS_Label()
        Me.txtUMID2 = New Welvotro.Libs.JS_TextBox()
        Me.txtUMID1 = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label4 = New Welvotro.Libs.JS_Label()
        Me.txtMSizeID = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label3 = New Welvotro.Libs.JS_Label()
        Me.txtMColorID = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label2 = New Welvotro.Libs.JS_Label()
        Me.txtItemName1 = New Welvotro.Libs.JS_TextBox()
        Me.txtMItemID = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label1 = New Welvotro.Libs.JS_Label()
        Me.dgcList = New Welvotro.Libs.JS_GridControl()
        Me.dgbList = New Welvotro.Libs.JS_GridBand()
        Me.JS_ActionBar1 = New Welvotro.Libs.JS_ActionBar()
        CType(Me.DockManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DockPanel1.SuspendLayout()
        Me.DockPanel1_Container.SuspendLayout()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_PanelControl1.SuspendLayout()
        CType(Me.txtUMID3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudQtyUM3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudQtyUM2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudQtyUM1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtUMID2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtUMID1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMSizeID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMColorID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtItemName1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMItemID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgcList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgbList, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.DockPanel1.Location = New System.Drawing.Point(810, 0)
        Me.DockPanel1.Name = "DockPanel1"
        Me.DockPanel1.Options.AllowDockAsTabbedDocument = False
        Me.DockPanel1.Options.AllowDockFill = False
        Me.DockPanel1.Options.FloatOnDblClick = False
        Me.DockPanel1.Options.ShowCloseButton = False
        Me.DockPanel1.Options.ShowMaximizeButton = False
        Me.DockPanel1.OriginalSize = New System.Drawing.Size(280, 200)
        Me.DockPanel1.Size = New System.Drawing.Size(280, 646)
        Me.DockPanel1.Text = "Công cụ Tìm kiếm"
        '
        'DockPanel1_Container
        '
        Me.DockPanel1_Container.AutoScroll = True
        Me.DockPanel1_Container.Controls.Add(Me.JS_FindBar1)
        Me.DockPanel1_Container.Location = New System.Drawing.Point(5, 23)
        Me.DockPanel1_Container.Name = "DockPanel1_Container"
        Me.DockPanel1_Container.Size = New System.Drawing.Size(271, 619)
        Me.DockPanel1_Container.TabIndex = 0
        '
        'JS_FindBar1
        '
        Me.JS_FindBar1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.JS_FindBar1.IsCustomImp = False
        Me.JS_FindBar1.Location = New System.Drawing.Point(0, 0)
        Me.JS_FindBar1.Name = "JS_FindBar1"
        Me.JS_FindBar1.SelectedVisible = False
        Me.JS_FindBar1.Size = New System.Drawing.Size(271, 619)
        Me.JS_FindBar1.TabIndex = 0
        '
        'JS_PanelControl1
        '
        Me.JS_PanelControl1.Controls.Add(Me.txtUMID3)
        Me.JS_PanelControl1.Controls.Add(Me.nudQtyUM3)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label5)
        Me.JS_PanelControl1.Controls.Add(Me.nudQtyUM2)
        Me.JS_PanelControl1.Controls.Add(Me.nudQtyUM1)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl8)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl7)
        Me.JS_PanelControl1.Controls.Add(Me.txtUMID2)
        Me.JS_PanelControl1.Controls.Add(Me.txtUMID1)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label4)
        Me.JS_PanelControl1.Controls.Add(Me.txtMSizeID)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label3)
        Me.JS_PanelControl1.Controls.Add(Me.txtMColorID)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label2)
        Me.JS_PanelControl1.Controls.Add(Me.txtItemName1)
        Me.JS_PanelControl1.Controls.Add(Me.txtMItemID)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label1)
        Me.JS_PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_PanelControl1.IsCanEdit = False
        Me.JS_PanelControl1.Location = New System.Drawing.Point(0, 0)
        Me.JS_PanelControl1.Name = "JS_PanelControl1"
        Me.JS_PanelControl1.Size = New System.Drawing.Size(810, 95)
        Me.JS_PanelControl1.TabIndex = 0
        Me.JS_PanelControl1.Value = CType(0, Byte)
        '
        'txtUMID3
        '
        Me.txtUMID3.EditValue = ""
        Me.txtUMID3.Enabled = False
        Me.txtUMID3.EnterMoveNextControl = True
        Me.txtUMID3.IsASCII = False
        Me.txtUMID3.IsCanEdit = False
        Me.txtUMID3.Location = New System.Drawing.Point(391, 15)
        Me.txtUMID3.Name = "txtUMID3"
        Me.txtUMID3.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUMID3.Properties.Appearance.Options.UseFont = True
        Me.txtUMID3.Size = New System.Drawing.Size(52, 20)
        Me.txtUMID3.TabIndex = 5
        '
        'nudQtyUM3
        '
        Me.nudQtyUM3.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudQtyUM3.Enabled = False
        Me.nudQtyUM3.EnterMoveNextControl = True
        Me.nudQtyUM3.FormatString = "N6"
        Me.nudQtyUM3.IsCanEdit = False
        Me.nudQtyUM3.Location = New System.Drawing.Point(552, 61)
        Me.nudQtyUM3.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudQtyUM3.MinValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudQtyUM3.Name = "nudQtyUM3"
        Me.nudQtyUM3.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudQtyUM3.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Close)})
        Me.nudQtyUM3.Properties.DisplayFormat.FormatString = "N6"
        Me.nudQtyUM3.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudQtyUM3.Properties.EditFormat.FormatString = "N6"
        Me.nudQtyUM3.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudQtyUM3.Properties.ShowCloseButton = True
        Me.nudQtyUM3.Size = New System.Drawing.Size(100, 20)
        Me.nudQtyUM3.TabIndex = 16
        '
        'JS_Label5
        '
        Me.JS_Label5.Location = New System.Drawing.Point(453, 64)
        Me.JS_Label5.Name = "JS_Label5"
        Me.JS_Label5.Size = New System.Drawing.Size(94, 14)
        Me.JS_Label5.TabIndex = 15
        Me.JS_Label5.Text = "Số định mức (3):"
        Me.JS_Label5.Text1 = Nothing
        Me.JS_Label5.Text2 = Nothing
        '
        'nudQtyUM2
        '
        Me.nudQtyUM2.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudQtyUM2.Enabled = False
        Me.nudQtyUM2.EnterMoveNextControl = True
        Me.nudQtyUM2.FormatString = "N6"
        Me.nudQtyUM2.IsCanEdit = False
        Me.nudQtyUM2.Location = New System.Drawing.Point(552, 38)
        Me.nudQtyUM2.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudQtyUM2.MinValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudQtyUM2.Name = "nudQtyUM2"
        Me.nudQtyUM2.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudQtyUM2.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Close)})
        Me.nudQtyUM2.Properties.DisplayFormat.FormatString = "N6"
        Me.nudQtyUM2.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudQtyUM2.Properties.EditFormat.FormatString = "N6"
        Me.nudQtyUM2.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudQtyUM2.Properties.ShowCloseButton = True
        Me.nudQtyUM2.Size = New System.Drawing.Size(100, 20)
        Me.nudQtyUM2.TabIndex = 14
        '
        'nudQtyUM1
        '
        Me.nudQtyUM1.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudQtyUM1.Enabled = False
        Me.nudQtyUM1.EnterMoveNextControl = True
        Me.nudQtyUM1.FormatString = "N6"
        Me.nudQtyUM1.IsCanEdit = False
        Me.nudQtyUM1.Location = New System.Drawing.Point(552, 15)
        Me.nudQtyUM1.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudQtyUM1.MinValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudQtyUM1.Name = "nudQtyUM1"
        Me.nudQtyUM1.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudQtyUM1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Close)})
        Me.nudQtyUM1.Properties.DisplayFormat.FormatString = "N6"
        Me.nudQtyUM1.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudQtyUM1.Properties.EditFormat.FormatString = "N6"
        Me.nudQtyUM1.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudQtyUM1.Properties.ShowCloseButton = True
        Me.nudQtyUM1.Size = New System.Drawing.Size(100, 20)
        Me.nudQtyUM1.TabIndex = 12
        '
        'LabelControl8
        '
        Me.LabelControl8.Location = New System.Drawing.Point(453, 41)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New System.Drawing.Size(94, 14)
        Me.LabelControl8.TabIndex = 13
        Me.LabelControl8.Text = "Số định mức (2):"
        Me.LabelControl8.Text1 = Nothing
        Me.LabelControl8.Text2 = Nothing
        '
        'LabelControl7
        '
        Me.LabelControl7.Location = New System.Drawing.Point(453, 18)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(94, 14)
        Me.LabelControl7.TabIndex = 11
        Me.LabelControl7.Text = "Số định mức (1):"
        Me.LabelControl7.Text1 = Nothing
        Me.LabelControl7.Text2 = Nothing
        '
        'txtUMID2
        '
        Me.txtUMID2.EditValue = ""
        Me.txtUMID2.Enabled = False
        Me.txtUMID2.EnterMoveNextControl = True
        Me.txtUMID2.IsASCII = False
        Me.txtUMID2.IsCanEdit = False
        Me.txtUMID2.Location = New System.Drawing.Point(332, 15)
        Me.txtUMID2.Name = "txtUMID2"
        Me.txtUMID2.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUMID2.Properties.Appearance.Options.UseFont = True
        Me.txtUMID2.Size = New System.Drawing.Size(53, 20)
        Me.txtUMID2.TabIndex = 4
        '
        'txtUMID1
        '
        Me.txtUMID1.EditValue = ""
        Me.txtUMID1.Enabled = False
        Me.txtUMID1.EnterMoveNextControl = True
        Me.txtUMID1.IsASCII = False
        Me.txtUMID1.IsCanEdit = False
        Me.txtUMID1.Location = New System.Drawing.Point(274, 15)
        Me.txtUMID1.Name = "txtUMID1"
        Me.txtUMID1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUMID1.Properties.Appearance.Options.UseFont = True
        Me.txtUMID1.Size = New System.Drawing.Size(52, 20)
        Me.txtUMID1.TabIndex = 3
        '
        'JS_Label4
        '
        Me.JS_Label4.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label4.Appearance.Options.UseFont = True
        Me.JS_Label4.Location = New System.Drawing.Point(245, 18)
        Me.JS_Label4.Name = "JS_Label4"
        Me.JS_Label4.Size = New System.Drawing.Size(23, 14)
        Me.JS_Label4.TabIndex = 2
        Me.JS_Label4.Text = "Đvt:"
        Me.JS_Label4.Text1 = Nothing
        Me.JS_Label4.Text2 = Nothing
        '
        'txtMSizeID
        '
        Me.txtMSizeID.EditValue = ""
        Me.txtMSizeID.Enabled = False
        Me.txtMSizeID.EnterMoveNextControl = True
        Me.txtMSizeID.IsASCII = False
        Me.txtMSizeID.IsCanEdit = False
        Me.txtMSizeID.Location = New System.Drawing.Point(293, 61)
        Me.txtMSizeID.Name = "txtMSizeID"
        Me.txtMSizeID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMSizeID.Properties.Appearance.Options.UseFont = True
        Me.txtMSizeID.Size = New System.Drawing.Size(150, 20)
        Me.txtMSizeID.TabIndex = 10
        '
        'JS_Label3
        '
        Me.JS_Label3.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label3.Appearance.Options.UseFont = True
        Me.JS_Label3.Location = New System.Drawing.Point(245, 64)
        Me.JS_Label3.Name = "JS_Label3"
        Me.JS_Label3.Size = New System.Drawing.Size(42, 14)
        Me.JS_Label3.TabIndex = 9
        Me.JS_Label3.Text = "Mã size:"
        Me.JS_Label3.Text1 = Nothing
        Me.JS_Label3.Text2 = Nothing
        '
        'txtMColorID
        '
        Me.txtMColorID.EditValue = ""
        Me.txtMColorID.Enabled = False
        Me.txtMColorID.EnterMoveNextControl = True
        Me.txtMColorID.IsASCII = False
        Me.txtMColorID.IsCanEdit = False
        Me.txtMColorID.Location = New System.Drawing.Point(89, 61)
        Me.txtMColorID.Name = "txtMColorID"
        Me.txtMColorID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMColorID.Properties.Appearance.Options.UseFont = True
        Me.txtMColorID.Size = New System.Drawing.Size(150, 20)
        Me.txtMColorID.TabIndex = 8
        '
        'JS_Label2
        '
        Me.JS_Label2.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label2.Appearance.Options.UseFont = True
        Me.JS_Label2.Location = New System.Drawing.Point(15, 64)
        Me.JS_Label2.Name = "JS_Label2"
        Me.JS_Label2.Size = New System.Drawing.Size(46, 14)
        Me.JS_Label2.TabIndex = 7
        Me.JS_Label2.Text = "Mã màu:"
        Me.JS_Label2.Text1 = Nothing
        Me.JS_Label2.Text2 = Nothing
        '
        'txtItemName1
        '
        Me.txtItemName1.EditValue = ""
        Me.txtItemName1.Enabled = False
        Me.txtItemName1.EnterMoveNextControl = True
        Me.txtItemName1.IsASCII = False
        Me.txtItemName1.IsCanEdit = False
        Me.txtItemName1.Location = New System.Drawing.Point(89, 38)
        Me.txtItemName1.Name = "txtItemName1"
        Me.txtItemName1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtItemName1.Properties.Appearance.Options.UseFont = True
        Me.txtItemName1.Size = New System.Drawing.Size(354, 20)
        Me.txtItemName1.TabIndex = 6
        '
        'txtMItemID
        '
        Me.txtMItemID.EditValue = ""
        Me.txtMItemID.Enabled = False
        Me.txtMItemID.EnterMoveNextControl = True
        Me.txtMItemID.IsASCII = False
        Me.txtMItemID.IsCanEdit = False
        Me.txtMItemID.Location = New System.Drawing.Point(89, 15)
        Me.txtMItemID.Name = "txtMItemID"
        Me.txtMItemID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMItemID.Properties.Appearance.Options.UseFont = True
        Me.txtMItemID.Size = New System.Drawing.Size(150, 20)
        Me.txtMItemID.TabIndex = 1
        '
        'JS_Label1
        '
        Me.JS_Label1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label1.Appearance.Options.UseFont = True
        Me.JS_Label1.Location = New System.Drawing.Point(15, 18)
        Me.JS_Label1.Name = "JS_Label1"
        Me.JS_Label1.Size = New System.Drawing.Size(68, 14)
        Me.JS_Label1.TabIndex = 0
        Me.JS_Label1.Text = "Nguyên liệu:"
        Me.JS_Label1.Text1 = Nothing
        Me.JS_Label1.Text2 = Nothing
        '
        'dgcList
        '
        Me.dgcList.Location = New System.Drawing.Point(250, 182)
        Me.dgcList.MainView = Me.dgbList
        Me.dgcList.Name = "dgcList"
        Me.dgcList.Size = New System.Drawing.Size(400, 200)
        Me.dgcList.TabIndex = 1
        Me.dgcList.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgbList})
        '
        'dgbList
        '
        Me.dgbList.CheckSelection = Nothing
        Me.dgbList.DeliLocked = CType(0, Byte)
        Me.dgbList.GridControl = Me.dgcList
        Me.dgbList.GridID = ""
        Me.dgbList.GroupPanelText = "Chọn sản phẩm để bổ sung định mức nguyên liệu"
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
        Me.JS_ActionBar1.AddText1 = "Thực hiện"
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
        Me.JS_ActionBar1.DelVisible = False
        Me.JS_ActionBar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.JS_ActionBar1.EditEnable = True
        Me.JS_ActionBar1.EditImage = CType(resources.GetObject("JS_ActionBar1.EditImage"), System.Drawing.Image)
        Me.JS_ActionBar1.EditText1 = "Sửa"
        Me.JS_ActionBar1.EditText2 = "Edit"
        Me.JS_ActionBar1.EditVisible = False
        Me.JS_ActionBar1.IsAllow = False
        Me.JS_ActionBar1.IsLockControl = True
        Me.JS_ActionBar1.IsShowAlert = True
        Me.JS_ActionBar1.Location = New System.Drawing.Point(0, 608)
        Me.JS_ActionBar1.Name = "JS_ActionBar1"
        Me.JS_ActionBar1.NaviEnable = True
        Me.JS_ActionBar1.NaviVisible = True
        Me.JS_ActionBar1.PrintEnable = True
        Me.JS_ActionBar1.PrintImage = CType(resources.GetObject("JS_ActionBar1.PrintImage"), System.Drawing.Image)
        Me.JS_ActionBar1.PrintText1 = "Xem/In"
        Me.JS_ActionBar1.PrintText2 = "Print"
        Me.JS_ActionBar1.PrintVisible = False
        Me.JS_ActionBar1.SaveEnable = True
        Me.JS_ActionBar1.SaveImage = CType(resources.GetObject("JS_ActionBar1.SaveImage"), System.Drawing.Image)
        Me.JS_ActionBar1.SaveText1 = "Lưu"
        Me.JS_ActionBar1.SaveText2 = "Save"
        Me.JS_ActionBar1.SaveVisible = False
        Me.JS_ActionBar1.Size = New System.Drawing.Size(810, 38)
        Me.JS_ActionBar1.TabIndex = 2
        Me.JS_ActionBar1.UndoEnable = True
        Me.JS_ActionBar1.UndoImage = CType(resources.GetObject("JS_ActionBar1.UndoImage"), System.Drawing.Image)
        Me.JS_ActionBar1.UndoText1 = "Khôi phục"
        Me.JS_ActionBar1.UndoText2 = "UnSave"
        Me.JS_ActionBar1.UndoVisible = False
        '
        'MM_frmNormCopy1Row
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1090, 646)
        Me.Controls.Add(Me.dgcList)
        Me.Controls.Add(Me.JS_ActionBar1)
        Me.Controls.Add(Me.JS_PanelControl1)
        Me.Controls.Add(Me.DockPanel1)
        Me.Name = "MM_frmNormCopy1Row"
        Me.Padding = New System.Windows.Forms.Padding(0)
        Me.Text = "Copy định mức nguyên liệu."
        CType(Me.DockManager1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DockPanel1.ResumeLayout(False)
        Me.DockPanel1_Container.ResumeLayout(False)
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_PanelControl1.ResumeLayout(False)
        Me.JS_PanelControl1.PerformLayout()
        CType(Me.txtUMID3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudQtyUM3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudQtyUM2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudQtyUM1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtUMID2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtUMID1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMSizeID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMColorID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtItemName1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMItemID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgcList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgbList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents DockManager1 As DevExpress.XtraBars.Docking.DockManager
    Friend WithEvents DockPanel1 As DevExpress.XtraBars.Docking.DockPanel
    Friend WithEvents DockPanel1_Container As DevExpress.XtraBars.Docking.ControlContainer
    Friend WithEvents JS_FindBar1 As Libs.JS_FindBar
    Friend WithEvents dgcList As Libs.JS_GridControl
    Friend WithEvents dgbList As Libs.JS_GridBand
    Friend WithEvents JS_PanelControl1 As Libs.JS_PanelControl
    Friend WithEvents JS_ActionBar1 As Libs.JS_ActionBar
    Friend WithEvents txtItemName1 As Libs.JS_TextBox
    Friend WithEvents txtMItemID As Libs.JS_TextBox
    Friend WithEvents JS_Label1 As Libs.JS_Label
    Friend WithEvents txtMSizeID As Libs.JS_TextBox
    Friend WithEvents JS_Label3 As Libs.JS_Label
    Friend WithEvents txtMColorID As Libs.JS_TextBox
    Friend WithEvents JS_Label2 As Libs.JS_Label
    Friend WithEvents txtUMID2 As Libs.JS_TextBox
    Friend WithEvents txtUMID1 As Libs.JS_TextBox
    Friend WithEvents JS_Label4 As Libs.JS_Label
    Friend WithEvents nudQtyUM3 As Libs.JS_CalcEdit
    Friend WithEvents JS_Label5 As Libs.JS_Label
    Friend WithEvents nudQtyUM2 As Libs.JS_CalcEdit
    Friend WithEvents nudQtyUM1 As Libs.JS_CalcEdit
    Friend WithEvents LabelControl8 As Libs.JS_Label
    Friend WithEvents LabelControl7 As Libs.JS_Label
    Friend WithEvents txtUMID3 As Libs.JS_TextBox
End Class
