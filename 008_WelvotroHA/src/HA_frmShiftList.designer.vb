<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class HA_frmShiftList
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(HA_frmShiftList))
        Dim EditorButtonImageOptions2 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject3 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject4 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject5 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject6 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Me.DockManager1 = New DevExpress.XtraBars.Docking.DockManager(Me.components)
        Me.DockPanel1 = New DevExpress.XtraBars.Docking.DockPanel()
        Me.DockPanel1_Container = New DevExpress.XtraBars.Docking.ControlContainer()
        Me.JS_FindBar1 = New Welvotro.Libs.JS_FindBar()
        Me.grb = New Welvotro.Libs.JS_GroupControl()
        Me.dgcList = New Welvotro.Libs.JS_GridControl()
        Me.dgvList = New Welvotro.Libs.JS_GridView()
        Me.JS_ActionBar1 = New Welvotro.Libs.JS_ActionBar()
        Me.XtraTabControl1 = New DevExpress.XtraTab.XtraTabControl()
        Me.page1 = New DevExpress.XtraTab.XtraTabPage()
        Me.JS_PanelControl1 = New Welvotro.Libs.JS_PanelControl()
        Me.txtAuditID = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label5 = New Welvotro.Libs.JS_Label()
        Me.tmTime4 = New DevExpress.XtraEditors.TimeEdit()
        Me.LabelControl9 = New Welvotro.Libs.JS_Label()
        Me.tmTime3 = New DevExpress.XtraEditors.TimeEdit()
        Me.LabelControl10 = New Welvotro.Libs.JS_Label()
        Me.tmTime2 = New DevExpress.XtraEditors.TimeEdit()
        Me.LabelControl8 = New Welvotro.Libs.JS_Label()
        Me.tmTime1 = New DevExpress.XtraEditors.TimeEdit()
        Me.LabelControl7 = New Welvotro.Libs.JS_Label()
        Me.nudShiftHour = New Welvotro.Libs.JS_CalcEdit()
        Me.LabelControl6 = New Welvotro.Libs.JS_Label()
        Me.txtShiftName2 = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl1 = New Welvotro.Libs.JS_Label()
        Me.txtShiftID = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label66 = New Welvotro.Libs.JS_Label()
        Me.chkIsDenyOT = New Welvotro.Libs.JS_CheckBox()
        CType(Me.DockManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DockPanel1.SuspendLayout()
        Me.DockPanel1_Container.SuspendLayout()
        CType(Me.grb, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grb.SuspendLayout()
        CType(Me.dgcList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabControl1.SuspendLayout()
        Me.page1.SuspendLayout()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_PanelControl1.SuspendLayout()
        CType(Me.txtAuditID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tmTime4.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tmTime3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tmTime2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tmTime1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudShiftHour.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtShiftName2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtShiftID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsDenyOT.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.DockPanel1.Location = New System.Drawing.Point(896, 3)
        Me.DockPanel1.Name = "DockPanel1"
        Me.DockPanel1.Options.AllowDockAsTabbedDocument = False
        Me.DockPanel1.Options.AllowDockFill = False
        Me.DockPanel1.Options.ShowCloseButton = False
        Me.DockPanel1.OriginalSize = New System.Drawing.Size(285, 200)
        Me.DockPanel1.SavedSizeFactor = 0.0R
        Me.DockPanel1.Size = New System.Drawing.Size(285, 743)
        Me.DockPanel1.Text = "Tìm kiếm"
        '
        'DockPanel1_Container
        '
        Me.DockPanel1_Container.AutoScroll = True
        Me.DockPanel1_Container.Controls.Add(Me.JS_FindBar1)
        Me.DockPanel1_Container.Location = New System.Drawing.Point(5, 23)
        Me.DockPanel1_Container.Name = "DockPanel1_Container"
        Me.DockPanel1_Container.Size = New System.Drawing.Size(276, 716)
        Me.DockPanel1_Container.TabIndex = 0
        '
        'JS_FindBar1
        '
        Me.JS_FindBar1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.JS_FindBar1.IsCustomImp = False
        Me.JS_FindBar1.Location = New System.Drawing.Point(0, 0)
        Me.JS_FindBar1.Name = "JS_FindBar1"
        Me.JS_FindBar1.SelectedVisible = False
        Me.JS_FindBar1.Size = New System.Drawing.Size(276, 716)
        Me.JS_FindBar1.TabIndex = 0
        '
        'grb
        '
        Me.grb.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grb.AppearanceCaption.Options.UseFont = True
        Me.grb.CaptionImageOptions.Image = My.Resources.Resources.Notes2
        Me.grb.Controls.Add(Me.dgcList)
        Me.grb.Controls.Add(Me.JS_ActionBar1)
        Me.grb.Controls.Add(Me.XtraTabControl1)
        Me.grb.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grb.IsCanEdit = False
        Me.grb.Location = New System.Drawing.Point(3, 3)
        Me.grb.Name = "grb"
        Me.grb.Size = New System.Drawing.Size(893, 743)
        Me.grb.TabIndex = 0
        Me.grb.Text = "CA CHẤM CÔNG"
        Me.grb.Text1 = Nothing
        Me.grb.Text2 = Nothing
        Me.grb.Value = CType(0, Byte)
        '
        'dgcList
        '
        Me.dgcList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgcList.Location = New System.Drawing.Point(2, 188)
        Me.dgcList.MainView = Me.dgvList
        Me.dgcList.Name = "dgcList"
        Me.dgcList.Size = New System.Drawing.Size(889, 553)
        Me.dgcList.TabIndex = 1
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
        Me.JS_ActionBar1.Location = New System.Drawing.Point(2, 150)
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
        Me.JS_ActionBar1.Size = New System.Drawing.Size(889, 38)
        Me.JS_ActionBar1.TabIndex = 0
        Me.JS_ActionBar1.UndoEnable = True
        Me.JS_ActionBar1.UndoImage = CType(resources.GetObject("JS_ActionBar1.UndoImage"), System.Drawing.Image)
        Me.JS_ActionBar1.UndoText1 = "Khôi phục"
        Me.JS_ActionBar1.UndoText2 = "UnSave"
        Me.JS_ActionBar1.UndoVisible = True
        '
        'XtraTabControl1
        '
        Me.XtraTabControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.XtraTabControl1.Location = New System.Drawing.Point(2, 26)
        Me.XtraTabControl1.Name = "XtraTabControl1"
        Me.XtraTabControl1.SelectedTabPage = Me.page1
        Me.XtraTabControl1.Size = New System.Drawing.Size(889, 124)
        Me.XtraTabControl1.TabIndex = 0
        Me.XtraTabControl1.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.page1})
        '
        'page1
        '
        Me.page1.Controls.Add(Me.JS_PanelControl1)
        Me.page1.Name = "page1"
        Me.page1.Size = New System.Drawing.Size(883, 95)
        Me.page1.Text = "Thông tin chung"
        '
        'JS_PanelControl1
        '
        Me.JS_PanelControl1.Controls.Add(Me.chkIsDenyOT)
        Me.JS_PanelControl1.Controls.Add(Me.txtAuditID)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label5)
        Me.JS_PanelControl1.Controls.Add(Me.tmTime4)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl9)
        Me.JS_PanelControl1.Controls.Add(Me.tmTime3)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl10)
        Me.JS_PanelControl1.Controls.Add(Me.tmTime2)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl8)
        Me.JS_PanelControl1.Controls.Add(Me.tmTime1)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl7)
        Me.JS_PanelControl1.Controls.Add(Me.nudShiftHour)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl6)
        Me.JS_PanelControl1.Controls.Add(Me.txtShiftName2)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl1)
        Me.JS_PanelControl1.Controls.Add(Me.txtShiftID)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label66)
        Me.JS_PanelControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.JS_PanelControl1.IsCanEdit = False
        Me.JS_PanelControl1.Location = New System.Drawing.Point(0, 0)
        Me.JS_PanelControl1.Margin = New System.Windows.Forms.Padding(3, 3, 3, 10)
        Me.JS_PanelControl1.Name = "JS_PanelControl1"
        Me.JS_PanelControl1.Size = New System.Drawing.Size(883, 95)
        Me.JS_PanelControl1.TabIndex = 0
        Me.JS_PanelControl1.Value = CType(0, Byte)
        '
        'txtAuditID
        '
        Me.txtAuditID.EditValue = ""
        Me.txtAuditID.EnterMoveNextControl = True
        Me.txtAuditID.IsASCII = True
        Me.txtAuditID.IsCanEdit = True
        Me.txtAuditID.Location = New System.Drawing.Point(178, 15)
        Me.txtAuditID.Name = "txtAuditID"
        Me.txtAuditID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtAuditID.Properties.MaxLength = 5
        Me.txtAuditID.Size = New System.Drawing.Size(60, 20)
        Me.txtAuditID.TabIndex = 3
        Me.txtAuditID.ToolTip = "Mã ca Audit"
        '
        'JS_Label5
        '
        Me.JS_Label5.Location = New System.Drawing.Point(127, 18)
        Me.JS_Label5.Name = "JS_Label5"
        Me.JS_Label5.Size = New System.Drawing.Size(50, 14)
        Me.JS_Label5.TabIndex = 2
        Me.JS_Label5.Text = "Mã HA: "
        Me.JS_Label5.Text1 = Nothing
        Me.JS_Label5.Text2 = Nothing
        '
        'tmTime4
        '
        Me.tmTime4.EditValue = New Date(2016, 7, 29, 0, 0, 0, 0)
        Me.tmTime4.EnterMoveNextControl = True
        Me.tmTime4.Location = New System.Drawing.Point(647, 15)
        Me.tmTime4.Name = "tmTime4"
        Me.tmTime4.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.tmTime4.Properties.TimeEditStyle = DevExpress.XtraEditors.Repository.TimeEditStyle.TouchUI
        Me.tmTime4.Size = New System.Drawing.Size(100, 20)
        Me.tmTime4.TabIndex = 11
        '
        'LabelControl9
        '
        Me.LabelControl9.Location = New System.Drawing.Point(553, 18)
        Me.LabelControl9.Name = "LabelControl9"
        Me.LabelControl9.Size = New System.Drawing.Size(77, 14)
        Me.LabelControl9.TabIndex = 10
        Me.LabelControl9.Text = "Giờ ra cuối ca:"
        Me.LabelControl9.Text1 = Nothing
        Me.LabelControl9.Text2 = Nothing
        '
        'tmTime3
        '
        Me.tmTime3.EditValue = New Date(2016, 7, 29, 0, 0, 0, 0)
        Me.tmTime3.EnterMoveNextControl = True
        Me.tmTime3.Location = New System.Drawing.Point(647, 38)
        Me.tmTime3.Name = "tmTime3"
        Me.tmTime3.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.tmTime3.Properties.TimeEditStyle = DevExpress.XtraEditors.Repository.TimeEditStyle.TouchUI
        Me.tmTime3.Size = New System.Drawing.Size(100, 20)
        Me.tmTime3.TabIndex = 15
        Me.tmTime3.ToolTip = "Nhập giờ ra giữa ca=giờ vào giữa ca, nếu như giờ nghỉ giữa ca vẫn được tính lương." &
    ""
        '
        'LabelControl10
        '
        Me.LabelControl10.Location = New System.Drawing.Point(553, 41)
        Me.LabelControl10.Name = "LabelControl10"
        Me.LabelControl10.Size = New System.Drawing.Size(87, 14)
        Me.LabelControl10.TabIndex = 14
        Me.LabelControl10.Text = "Giờ vào giữa ca:"
        Me.LabelControl10.Text1 = Nothing
        Me.LabelControl10.Text2 = Nothing
        '
        'tmTime2
        '
        Me.tmTime2.EditValue = New Date(2016, 7, 29, 0, 0, 0, 0)
        Me.tmTime2.EnterMoveNextControl = True
        Me.tmTime2.Location = New System.Drawing.Point(447, 38)
        Me.tmTime2.Name = "tmTime2"
        Me.tmTime2.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.tmTime2.Properties.TimeEditStyle = DevExpress.XtraEditors.Repository.TimeEditStyle.TouchUI
        Me.tmTime2.Size = New System.Drawing.Size(100, 20)
        Me.tmTime2.TabIndex = 13
        Me.tmTime2.ToolTip = "Nhập giờ ra giữa ca=giờ vào giữa ca, nếu như giờ nghỉ giữa ca vẫn được tính lương." &
    ""
        '
        'LabelControl8
        '
        Me.LabelControl8.Location = New System.Drawing.Point(353, 41)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New System.Drawing.Size(78, 14)
        Me.LabelControl8.TabIndex = 12
        Me.LabelControl8.Text = "Giờ ra giữa ca:"
        Me.LabelControl8.Text1 = Nothing
        Me.LabelControl8.Text2 = Nothing
        '
        'tmTime1
        '
        Me.tmTime1.EditValue = New Date(2016, 7, 29, 0, 0, 0, 0)
        Me.tmTime1.EnterMoveNextControl = True
        Me.tmTime1.Location = New System.Drawing.Point(447, 15)
        Me.tmTime1.Name = "tmTime1"
        Me.tmTime1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.tmTime1.Properties.TimeEditStyle = DevExpress.XtraEditors.Repository.TimeEditStyle.TouchUI
        Me.tmTime1.Size = New System.Drawing.Size(100, 20)
        Me.tmTime1.TabIndex = 9
        '
        'LabelControl7
        '
        Me.LabelControl7.Location = New System.Drawing.Point(353, 18)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(84, 14)
        Me.LabelControl7.TabIndex = 8
        Me.LabelControl7.Text = "Giờ vào đầu ca:"
        Me.LabelControl7.Text1 = Nothing
        Me.LabelControl7.Text2 = Nothing
        '
        'nudShiftHour
        '
        Me.nudShiftHour.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudShiftHour.EnterMoveNextControl = True
        Me.nudShiftHour.FormatString = "N1"
        Me.nudShiftHour.IsCanEdit = True
        Me.nudShiftHour.Location = New System.Drawing.Point(294, 15)
        Me.nudShiftHour.MaxValue = New Decimal(New Integer() {24, 0, 0, 0})
        Me.nudShiftHour.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudShiftHour.Name = "nudShiftHour"
        Me.nudShiftHour.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudShiftHour.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudShiftHour.Properties.Appearance.Options.UseFont = True
        Me.nudShiftHour.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo, "", -1, True, False, False, EditorButtonImageOptions2, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject3, SerializableAppearanceObject4, SerializableAppearanceObject5, SerializableAppearanceObject6, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.nudShiftHour.Properties.DisplayFormat.FormatString = "N1"
        Me.nudShiftHour.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudShiftHour.Properties.EditFormat.FormatString = "N1"
        Me.nudShiftHour.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudShiftHour.Properties.ShowCloseButton = True
        Me.nudShiftHour.Size = New System.Drawing.Size(50, 20)
        Me.nudShiftHour.TabIndex = 5
        Me.nudShiftHour.ToolTip = "Số giờ làm việc 1 ca. Chỉ tính giờ đc tính lương, " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "giờ nghỉ k tính lương k tính vào."
        '
        'LabelControl6
        '
        Me.LabelControl6.Location = New System.Drawing.Point(251, 18)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(37, 14)
        Me.LabelControl6.TabIndex = 4
        Me.LabelControl6.Text = "Giờ ca:"
        Me.LabelControl6.Text1 = Nothing
        Me.LabelControl6.Text2 = Nothing
        Me.LabelControl6.ToolTip = "Giờ ca 1 công"
        '
        'txtShiftName2
        '
        Me.txtShiftName2.EditValue = ""
        Me.txtShiftName2.EnterMoveNextControl = True
        Me.txtShiftName2.IsASCII = False
        Me.txtShiftName2.IsCanEdit = True
        Me.txtShiftName2.Location = New System.Drawing.Point(61, 38)
        Me.txtShiftName2.Name = "txtShiftName2"
        Me.txtShiftName2.Properties.MaxLength = 100
        Me.txtShiftName2.Size = New System.Drawing.Size(283, 20)
        Me.txtShiftName2.TabIndex = 7
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(16, 41)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(42, 14)
        Me.LabelControl1.TabIndex = 6
        Me.LabelControl1.Text = "Tên ca:"
        Me.LabelControl1.Text1 = Nothing
        Me.LabelControl1.Text2 = Nothing
        '
        'txtShiftID
        '
        Me.txtShiftID.EditValue = ""
        Me.txtShiftID.Enabled = False
        Me.txtShiftID.EnterMoveNextControl = True
        Me.txtShiftID.IsASCII = False
        Me.txtShiftID.IsCanEdit = False
        Me.txtShiftID.Location = New System.Drawing.Point(61, 15)
        Me.txtShiftID.Name = "txtShiftID"
        Me.txtShiftID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtShiftID.Properties.MaxLength = 5
        Me.txtShiftID.Size = New System.Drawing.Size(60, 20)
        Me.txtShiftID.TabIndex = 1
        '
        'JS_Label66
        '
        Me.JS_Label66.Location = New System.Drawing.Point(16, 18)
        Me.JS_Label66.Name = "JS_Label66"
        Me.JS_Label66.Size = New System.Drawing.Size(35, 14)
        Me.JS_Label66.TabIndex = 0
        Me.JS_Label66.Text = "Mã ca:"
        Me.JS_Label66.Text1 = Nothing
        Me.JS_Label66.Text2 = Nothing
        '
        'chkIsDenyOT
        '
        Me.chkIsDenyOT.EnterMoveNextControl = True
        Me.chkIsDenyOT.IsCanEdit = True
        Me.chkIsDenyOT.Location = New System.Drawing.Point(61, 65)
        Me.chkIsDenyOT.Name = "chkIsDenyOT"
        Me.chkIsDenyOT.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsDenyOT.Properties.Appearance.Options.UseFont = True
        Me.chkIsDenyOT.Properties.AutoHeight = False
        Me.chkIsDenyOT.Properties.AutoWidth = True
        Me.chkIsDenyOT.Properties.Caption = "Ca không cho phép tăng ca."
        Me.chkIsDenyOT.Size = New System.Drawing.Size(178, 20)
        Me.chkIsDenyOT.TabIndex = 16
        Me.chkIsDenyOT.Text1 = Nothing
        Me.chkIsDenyOT.Text2 = Nothing
        Me.chkIsDenyOT.Value = 0
        '
        'HA_frmShiftList
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1184, 749)
        Me.Controls.Add(Me.grb)
        Me.Controls.Add(Me.DockPanel1)
        Me.Name = "HA_frmShiftList"
        Me.Text = "HA:  Danh mục ca"
        CType(Me.DockManager1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DockPanel1.ResumeLayout(False)
        Me.DockPanel1_Container.ResumeLayout(False)
        CType(Me.grb, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grb.ResumeLayout(False)
        CType(Me.dgcList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabControl1.ResumeLayout(False)
        Me.page1.ResumeLayout(False)
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_PanelControl1.ResumeLayout(False)
        Me.JS_PanelControl1.PerformLayout()
        CType(Me.txtAuditID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tmTime4.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tmTime3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tmTime2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tmTime1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudShiftHour.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtShiftName2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtShiftID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsDenyOT.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DockManager1 As DevExpress.XtraBars.Docking.DockManager
    Friend WithEvents DockPanel1 As DevExpress.XtraBars.Docking.DockPanel
    Friend WithEvents DockPanel1_Container As DevExpress.XtraBars.Docking.ControlContainer
    Friend WithEvents grb As Welvotro.Libs.JS_GroupControl
    Friend WithEvents JS_FindBar1 As Welvotro.Libs.JS_FindBar
    Friend WithEvents XtraTabControl1 As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents page1 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents JS_PanelControl1 As Welvotro.Libs.JS_PanelControl
    Friend WithEvents tmTime4 As DevExpress.XtraEditors.TimeEdit
    Friend WithEvents LabelControl9 As Welvotro.Libs.JS_Label
    Friend WithEvents tmTime3 As DevExpress.XtraEditors.TimeEdit
    Friend WithEvents LabelControl10 As Welvotro.Libs.JS_Label
    Friend WithEvents tmTime2 As DevExpress.XtraEditors.TimeEdit
    Friend WithEvents LabelControl8 As Welvotro.Libs.JS_Label
    Friend WithEvents tmTime1 As DevExpress.XtraEditors.TimeEdit
    Friend WithEvents LabelControl7 As Welvotro.Libs.JS_Label
    Friend WithEvents nudShiftHour As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents LabelControl6 As Welvotro.Libs.JS_Label
    Friend WithEvents txtShiftName2 As Welvotro.Libs.JS_TextBox
    Friend WithEvents LabelControl1 As Welvotro.Libs.JS_Label
    Friend WithEvents txtShiftID As Welvotro.Libs.JS_TextBox
    Friend WithEvents JS_Label66 As Welvotro.Libs.JS_Label
    Friend WithEvents JS_ActionBar1 As Welvotro.Libs.JS_ActionBar
    Friend WithEvents dgcList As Welvotro.Libs.JS_GridControl
    Friend WithEvents dgvList As Welvotro.Libs.JS_GridView
    Friend WithEvents txtAuditID As Welvotro.Libs.JS_TextBox
    Friend WithEvents JS_Label5 As Welvotro.Libs.JS_Label
    Friend WithEvents chkIsDenyOT As Welvotro.Libs.JS_CheckBox
End Class
