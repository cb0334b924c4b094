Imports Welvotro.Libs

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CL_frmItemLot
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
        Dim JS_GroupControl1_CustomHeaderButtons_ImageOptions As DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions = New DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions()
        Dim JS_GroupControl1_CustomHeaderButtons_ImageOptions1 As DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions = New DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CL_frmItemLot))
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
        Me.JS_GroupControl3 = New Welvotro.Libs.JS_GroupControl()
        Me.txtPack = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label2 = New Welvotro.Libs.JS_Label()
        Me.txtContents = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label1 = New Welvotro.Libs.JS_Label()
        Me.JS_GroupControl2 = New Welvotro.Libs.JS_GroupControl()
        Me.cmbObjMfdID = New Welvotro.Libs.JS_Combo()
        Me.LabelControl18 = New Welvotro.Libs.JS_Label()
        Me.cldExpDate = New Welvotro.Libs.JS_DateEdit()
        Me.LabelControl3 = New Welvotro.Libs.JS_Label()
        Me.cldMfdDate = New Welvotro.Libs.JS_DateEdit()
        Me.LabelControl2 = New Welvotro.Libs.JS_Label()
        Me.cmbItemID = New Welvotro.Libs.JS_Combo()
        Me.LabelControl1 = New Welvotro.Libs.JS_Label()
        Me.chkIsLocked = New Welvotro.Libs.JS_CheckBox()
        Me.txtLotNo = New Welvotro.Libs.JS_TextBox()
        Me.lbCostID = New Welvotro.Libs.JS_Label()
        Me.grbPlastic = New Welvotro.Libs.JS_GroupControl()
        Me.nudError2 = New Welvotro.Libs.JS_CalcEdit()
        Me.LabelControl16 = New Welvotro.Libs.JS_Label()
        Me.nudError1 = New Welvotro.Libs.JS_CalcEdit()
        Me.LabelControl17 = New Welvotro.Libs.JS_Label()
        Me.nudFiber = New Welvotro.Libs.JS_CalcEdit()
        Me.LabelControl13 = New Welvotro.Libs.JS_Label()
        Me.nudFiberL = New Welvotro.Libs.JS_CalcEdit()
        Me.LabelControl14 = New Welvotro.Libs.JS_Label()
        Me.nudFiberW = New Welvotro.Libs.JS_CalcEdit()
        Me.txtWeave = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl15 = New Welvotro.Libs.JS_Label()
        Me.nudElasticityL = New Welvotro.Libs.JS_CalcEdit()
        Me.lbCostName1 = New Welvotro.Libs.JS_Label()
        Me.LabelControl11 = New Welvotro.Libs.JS_Label()
        Me.nudElasticityW = New Welvotro.Libs.JS_CalcEdit()
        Me.LabelControl12 = New Welvotro.Libs.JS_Label()
        Me.nudKgfL = New Welvotro.Libs.JS_CalcEdit()
        Me.LabelControl9 = New Welvotro.Libs.JS_Label()
        Me.nudKgfW = New Welvotro.Libs.JS_CalcEdit()
        Me.LabelControl10 = New Welvotro.Libs.JS_Label()
        Me.nudGrM1 = New Welvotro.Libs.JS_CalcEdit()
        Me.LabelControl8 = New Welvotro.Libs.JS_Label()
        Me.nudGrM2 = New Welvotro.Libs.JS_CalcEdit()
        Me.LabelControl6 = New Welvotro.Libs.JS_Label()
        Me.nudQtyKg = New Welvotro.Libs.JS_CalcEdit()
        Me.LabelControl7 = New Welvotro.Libs.JS_Label()
        Me.nudLenght = New Welvotro.Libs.JS_CalcEdit()
        Me.LabelControl5 = New Welvotro.Libs.JS_Label()
        Me.nudWidth = New Welvotro.Libs.JS_CalcEdit()
        Me.LabelControl4 = New Welvotro.Libs.JS_Label()
        Me.txtLotID = New Welvotro.Libs.JS_TextBox()
        CType(Me.DockManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DockPanel1.SuspendLayout()
        Me.DockPanel1_Container.SuspendLayout()
        CType(Me.grbList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grbList.SuspendLayout()
        CType(Me.dgcList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_PanelControl1.SuspendLayout()
        CType(Me.JS_GroupControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_GroupControl3.SuspendLayout()
        CType(Me.txtPack.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtContents.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JS_GroupControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_GroupControl2.SuspendLayout()
        CType(Me.cmbObjMfdID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldExpDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldExpDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldMfdDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldMfdDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbItemID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsLocked.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtLotNo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grbPlastic, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grbPlastic.SuspendLayout()
        CType(Me.nudError2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudError1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudFiber.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudFiberL.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudFiberW.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtWeave.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudElasticityL.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudElasticityW.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudKgfL.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudKgfW.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudGrM1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudGrM2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudQtyKg.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLenght.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudWidth.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtLotID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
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
        JS_GroupControl1_CustomHeaderButtons_ImageOptions.Image = My.Resources.Resources.left_16x16
        JS_GroupControl1_CustomHeaderButtons_ImageOptions1.Image = My.Resources.Resources.up2_16x16
        Me.grbList.CustomHeaderButtons.AddRange(New DevExpress.XtraEditors.ButtonPanel.IBaseButton() {New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton("Tình trạng", False, JS_GroupControl1_CustomHeaderButtons_ImageOptions, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "Tình trạng chứng từ", -1, True, Nothing, True, False, True, "Status", -1), New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton("Tasks and Logs", False, JS_GroupControl1_CustomHeaderButtons_ImageOptions1, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "Tasks and Logs", -1, True, Nothing, True, False, True, "Task", -1)})
        Me.grbList.CustomHeaderButtonsLocation = DevExpress.Utils.GroupElementLocation.AfterText
        Me.grbList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grbList.IsCanEdit = False
        Me.grbList.Location = New System.Drawing.Point(0, 0)
        Me.grbList.Name = "grbList"
        Me.grbList.Size = New System.Drawing.Size(804, 639)
        Me.grbList.TabIndex = 0
        Me.grbList.Text = "SỐ LÔ, MÃ CUỘN, SERIAL"
        Me.grbList.Text1 = Nothing
        Me.grbList.Text2 = Nothing
        Me.grbList.Value = CType(0, Byte)
        '
        'dgcList
        '
        Me.dgcList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgcList.Location = New System.Drawing.Point(2, 343)
        Me.dgcList.MainView = Me.dgvList
        Me.dgcList.Name = "dgcList"
        Me.dgcList.Size = New System.Drawing.Size(800, 294)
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
        Me.JS_ActionBar1.Location = New System.Drawing.Point(2, 305)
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
        Me.JS_PanelControl1.Controls.Add(Me.JS_GroupControl3)
        Me.JS_PanelControl1.Controls.Add(Me.JS_GroupControl2)
        Me.JS_PanelControl1.Controls.Add(Me.grbPlastic)
        Me.JS_PanelControl1.Controls.Add(Me.txtLotID)
        Me.JS_PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_PanelControl1.IsCanEdit = False
        Me.JS_PanelControl1.Location = New System.Drawing.Point(2, 30)
        Me.JS_PanelControl1.Margin = New System.Windows.Forms.Padding(3, 3, 3, 10)
        Me.JS_PanelControl1.Name = "JS_PanelControl1"
        Me.JS_PanelControl1.Size = New System.Drawing.Size(800, 275)
        Me.JS_PanelControl1.TabIndex = 0
        Me.JS_PanelControl1.Value = CType(0, Byte)
        '
        'JS_GroupControl3
        '
        Me.JS_GroupControl3.Controls.Add(Me.txtPack)
        Me.JS_GroupControl3.Controls.Add(Me.JS_Label2)
        Me.JS_GroupControl3.Controls.Add(Me.txtContents)
        Me.JS_GroupControl3.Controls.Add(Me.JS_Label1)
        Me.JS_GroupControl3.IsCanEdit = False
        Me.JS_GroupControl3.Location = New System.Drawing.Point(15, 183)
        Me.JS_GroupControl3.Name = "JS_GroupControl3"
        Me.JS_GroupControl3.Size = New System.Drawing.Size(271, 80)
        Me.JS_GroupControl3.TabIndex = 2
        Me.JS_GroupControl3.Text = "Ngành dược"
        Me.JS_GroupControl3.Text1 = Nothing
        Me.JS_GroupControl3.Text2 = Nothing
        Me.JS_GroupControl3.Value = CType(0, Byte)
        '
        'txtPack
        '
        Me.txtPack.EditValue = ""
        Me.txtPack.EnterMoveNextControl = True
        Me.txtPack.IsASCII = False
        Me.txtPack.IsCanEdit = True
        Me.txtPack.Location = New System.Drawing.Point(98, 48)
        Me.txtPack.Name = "txtPack"
        Me.txtPack.Properties.MaxLength = 200
        Me.txtPack.Size = New System.Drawing.Size(161, 20)
        Me.txtPack.TabIndex = 3
        '
        'JS_Label2
        '
        Me.JS_Label2.Location = New System.Drawing.Point(15, 51)
        Me.JS_Label2.Name = "JS_Label2"
        Me.JS_Label2.Size = New System.Drawing.Size(80, 14)
        Me.JS_Label2.TabIndex = 2
        Me.JS_Label2.Text = "Dạng bào chế:"
        Me.JS_Label2.Text1 = Nothing
        Me.JS_Label2.Text2 = Nothing
        '
        'txtContents
        '
        Me.txtContents.EditValue = ""
        Me.txtContents.EnterMoveNextControl = True
        Me.txtContents.IsASCII = False
        Me.txtContents.IsCanEdit = True
        Me.txtContents.Location = New System.Drawing.Point(98, 25)
        Me.txtContents.Name = "txtContents"
        Me.txtContents.Properties.MaxLength = 200
        Me.txtContents.Size = New System.Drawing.Size(161, 20)
        Me.txtContents.TabIndex = 1
        '
        'JS_Label1
        '
        Me.JS_Label1.Location = New System.Drawing.Point(15, 28)
        Me.JS_Label1.Name = "JS_Label1"
        Me.JS_Label1.Size = New System.Drawing.Size(63, 14)
        Me.JS_Label1.TabIndex = 0
        Me.JS_Label1.Text = "Hàm lượng:"
        Me.JS_Label1.Text1 = Nothing
        Me.JS_Label1.Text2 = Nothing
        '
        'JS_GroupControl2
        '
        Me.JS_GroupControl2.Controls.Add(Me.cmbObjMfdID)
        Me.JS_GroupControl2.Controls.Add(Me.LabelControl18)
        Me.JS_GroupControl2.Controls.Add(Me.cldExpDate)
        Me.JS_GroupControl2.Controls.Add(Me.LabelControl3)
        Me.JS_GroupControl2.Controls.Add(Me.cldMfdDate)
        Me.JS_GroupControl2.Controls.Add(Me.LabelControl2)
        Me.JS_GroupControl2.Controls.Add(Me.cmbItemID)
        Me.JS_GroupControl2.Controls.Add(Me.LabelControl1)
        Me.JS_GroupControl2.Controls.Add(Me.chkIsLocked)
        Me.JS_GroupControl2.Controls.Add(Me.txtLotNo)
        Me.JS_GroupControl2.Controls.Add(Me.lbCostID)
        Me.JS_GroupControl2.IsCanEdit = False
        Me.JS_GroupControl2.Location = New System.Drawing.Point(15, 10)
        Me.JS_GroupControl2.Name = "JS_GroupControl2"
        Me.JS_GroupControl2.Size = New System.Drawing.Size(271, 167)
        Me.JS_GroupControl2.TabIndex = 0
        Me.JS_GroupControl2.Text = "Chung"
        Me.JS_GroupControl2.Text1 = Nothing
        Me.JS_GroupControl2.Text2 = Nothing
        Me.JS_GroupControl2.Value = CType(0, Byte)
        '
        'cmbObjMfdID
        '
        Me.cmbObjMfdID.ComboID = ""
        Me.cmbObjMfdID.DataSource = Nothing
        Me.cmbObjMfdID.EditValue = ""
        Me.cmbObjMfdID.EnterMoveNextControl = True
        Me.cmbObjMfdID.IsCanEdit = True
        Me.cmbObjMfdID.IsMenuHide = False
        Me.cmbObjMfdID.Location = New System.Drawing.Point(113, 117)
        Me.cmbObjMfdID.MenuID = ""
        Me.cmbObjMfdID.Name = "cmbObjMfdID"
        Me.cmbObjMfdID.Properties.AcceptEditorTextAsNewValue = DevExpress.Utils.DefaultBoolean.[False]
        Me.cmbObjMfdID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbObjMfdID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbObjMfdID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbObjMfdID.Properties.Appearance.Options.UseFont = True
        Me.cmbObjMfdID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbObjMfdID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbObjMfdID.Properties.DropDownRows = 10
        Me.cmbObjMfdID.Properties.UseDropDownRowsAsMaxCount = True
        Me.cmbObjMfdID.Size = New System.Drawing.Size(100, 20)
        Me.cmbObjMfdID.TabIndex = 9
        '
        'LabelControl18
        '
        Me.LabelControl18.Location = New System.Drawing.Point(15, 120)
        Me.LabelControl18.Name = "LabelControl18"
        Me.LabelControl18.Size = New System.Drawing.Size(75, 14)
        Me.LabelControl18.TabIndex = 8
        Me.LabelControl18.Text = "Nhà sản xuất:"
        Me.LabelControl18.Text1 = Nothing
        Me.LabelControl18.Text2 = Nothing
        '
        'cldExpDate
        '
        Me.cldExpDate.EditValue = Nothing
        Me.cldExpDate.EnterMoveNextControl = True
        Me.cldExpDate.IsCanEdit = True
        Me.cldExpDate.Location = New System.Drawing.Point(113, 94)
        Me.cldExpDate.Name = "cldExpDate"
        Me.cldExpDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldExpDate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldExpDate.Size = New System.Drawing.Size(100, 20)
        Me.cldExpDate.TabIndex = 7
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(15, 97)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(74, 14)
        Me.LabelControl3.TabIndex = 6
        Me.LabelControl3.Text = "Hạn sử dụng:"
        Me.LabelControl3.Text1 = Nothing
        Me.LabelControl3.Text2 = Nothing
        '
        'cldMfdDate
        '
        Me.cldMfdDate.EditValue = Nothing
        Me.cldMfdDate.EnterMoveNextControl = True
        Me.cldMfdDate.IsCanEdit = True
        Me.cldMfdDate.Location = New System.Drawing.Point(113, 71)
        Me.cldMfdDate.Name = "cldMfdDate"
        Me.cldMfdDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldMfdDate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldMfdDate.Size = New System.Drawing.Size(100, 20)
        Me.cldMfdDate.TabIndex = 5
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(15, 74)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(81, 14)
        Me.LabelControl2.TabIndex = 4
        Me.LabelControl2.Text = "Ngày sản xuất:"
        Me.LabelControl2.Text1 = Nothing
        Me.LabelControl2.Text2 = Nothing
        '
        'cmbItemID
        '
        Me.cmbItemID.ComboID = ""
        Me.cmbItemID.DataSource = Nothing
        Me.cmbItemID.EditValue = ""
        Me.cmbItemID.EnterMoveNextControl = True
        Me.cmbItemID.IsCanEdit = True
        Me.cmbItemID.IsMenuHide = False
        Me.cmbItemID.Location = New System.Drawing.Point(83, 48)
        Me.cmbItemID.MenuID = ""
        Me.cmbItemID.Name = "cmbItemID"
        Me.cmbItemID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbItemID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbItemID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbItemID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbItemID.Size = New System.Drawing.Size(130, 20)
        Me.cmbItemID.TabIndex = 3
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(15, 51)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(50, 14)
        Me.LabelControl1.TabIndex = 2
        Me.LabelControl1.Text = "Mã hàng:"
        Me.LabelControl1.Text1 = Nothing
        Me.LabelControl1.Text2 = Nothing
        '
        'chkIsLocked
        '
        Me.chkIsLocked.EnterMoveNextControl = True
        Me.chkIsLocked.IsCanEdit = True
        Me.chkIsLocked.Location = New System.Drawing.Point(217, 142)
        Me.chkIsLocked.Name = "chkIsLocked"
        Me.chkIsLocked.Properties.AutoHeight = False
        Me.chkIsLocked.Properties.AutoWidth = True
        Me.chkIsLocked.Properties.Caption = "Khóa"
        Me.chkIsLocked.Size = New System.Drawing.Size(49, 20)
        Me.chkIsLocked.TabIndex = 10
        Me.chkIsLocked.Text1 = Nothing
        Me.chkIsLocked.Text2 = Nothing
        Me.chkIsLocked.Value = 0
        '
        'txtLotNo
        '
        Me.txtLotNo.EditValue = ""
        Me.txtLotNo.EnterMoveNextControl = True
        Me.txtLotNo.IsASCII = True
        Me.txtLotNo.IsCanEdit = True
        Me.txtLotNo.Location = New System.Drawing.Point(83, 25)
        Me.txtLotNo.Name = "txtLotNo"
        Me.txtLotNo.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtLotNo.Properties.MaxLength = 20
        Me.txtLotNo.Size = New System.Drawing.Size(130, 20)
        Me.txtLotNo.TabIndex = 1
        '
        'lbCostID
        '
        Me.lbCostID.Location = New System.Drawing.Point(15, 28)
        Me.lbCostID.Name = "lbCostID"
        Me.lbCostID.Size = New System.Drawing.Size(63, 14)
        Me.lbCostID.TabIndex = 0
        Me.lbCostID.Text = "Số lô/cuộn:"
        Me.lbCostID.Text1 = Nothing
        Me.lbCostID.Text2 = Nothing
        '
        'grbPlastic
        '
        Me.grbPlastic.Controls.Add(Me.nudError2)
        Me.grbPlastic.Controls.Add(Me.LabelControl16)
        Me.grbPlastic.Controls.Add(Me.nudError1)
        Me.grbPlastic.Controls.Add(Me.LabelControl17)
        Me.grbPlastic.Controls.Add(Me.nudFiber)
        Me.grbPlastic.Controls.Add(Me.LabelControl13)
        Me.grbPlastic.Controls.Add(Me.nudFiberL)
        Me.grbPlastic.Controls.Add(Me.LabelControl14)
        Me.grbPlastic.Controls.Add(Me.nudFiberW)
        Me.grbPlastic.Controls.Add(Me.txtWeave)
        Me.grbPlastic.Controls.Add(Me.LabelControl15)
        Me.grbPlastic.Controls.Add(Me.nudElasticityL)
        Me.grbPlastic.Controls.Add(Me.lbCostName1)
        Me.grbPlastic.Controls.Add(Me.LabelControl11)
        Me.grbPlastic.Controls.Add(Me.nudElasticityW)
        Me.grbPlastic.Controls.Add(Me.LabelControl12)
        Me.grbPlastic.Controls.Add(Me.nudKgfL)
        Me.grbPlastic.Controls.Add(Me.LabelControl9)
        Me.grbPlastic.Controls.Add(Me.nudKgfW)
        Me.grbPlastic.Controls.Add(Me.LabelControl10)
        Me.grbPlastic.Controls.Add(Me.nudGrM1)
        Me.grbPlastic.Controls.Add(Me.LabelControl8)
        Me.grbPlastic.Controls.Add(Me.nudGrM2)
        Me.grbPlastic.Controls.Add(Me.LabelControl6)
        Me.grbPlastic.Controls.Add(Me.nudQtyKg)
        Me.grbPlastic.Controls.Add(Me.LabelControl7)
        Me.grbPlastic.Controls.Add(Me.nudLenght)
        Me.grbPlastic.Controls.Add(Me.LabelControl5)
        Me.grbPlastic.Controls.Add(Me.nudWidth)
        Me.grbPlastic.Controls.Add(Me.LabelControl4)
        Me.grbPlastic.IsCanEdit = False
        Me.grbPlastic.Location = New System.Drawing.Point(292, 10)
        Me.grbPlastic.Name = "grbPlastic"
        Me.grbPlastic.Size = New System.Drawing.Size(473, 253)
        Me.grbPlastic.TabIndex = 1
        Me.grbPlastic.Text = "Ngành nhựa"
        Me.grbPlastic.Text1 = Nothing
        Me.grbPlastic.Text2 = Nothing
        Me.grbPlastic.Value = CType(0, Byte)
        '
        'nudError2
        '
        Me.nudError2.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudError2.EnterMoveNextControl = True
        Me.nudError2.FormatString = "N0"
        Me.nudError2.IsCanEdit = True
        Me.nudError2.Location = New System.Drawing.Point(380, 163)
        Me.nudError2.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudError2.MinValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudError2.Name = "nudError2"
        Me.nudError2.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudError2.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudError2.Properties.DisplayFormat.FormatString = "N0"
        Me.nudError2.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudError2.Properties.EditFormat.FormatString = "N0"
        Me.nudError2.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudError2.Properties.ShowCloseButton = True
        Me.nudError2.Size = New System.Drawing.Size(80, 20)
        Me.nudError2.TabIndex = 29
        '
        'LabelControl16
        '
        Me.LabelControl16.Location = New System.Drawing.Point(238, 166)
        Me.LabelControl16.Name = "LabelControl16"
        Me.LabelControl16.Size = New System.Drawing.Size(99, 14)
        Me.LabelControl16.TabIndex = 28
        Me.LabelControl16.Text = "Số lỗi tráng/ghép:"
        Me.LabelControl16.Text1 = Nothing
        Me.LabelControl16.Text2 = Nothing
        '
        'nudError1
        '
        Me.nudError1.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudError1.EnterMoveNextControl = True
        Me.nudError1.FormatString = "N0"
        Me.nudError1.IsCanEdit = True
        Me.nudError1.Location = New System.Drawing.Point(380, 140)
        Me.nudError1.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudError1.MinValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudError1.Name = "nudError1"
        Me.nudError1.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudError1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudError1.Properties.DisplayFormat.FormatString = "N0"
        Me.nudError1.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudError1.Properties.EditFormat.FormatString = "N0"
        Me.nudError1.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudError1.Properties.ShowCloseButton = True
        Me.nudError1.Size = New System.Drawing.Size(80, 20)
        Me.nudError1.TabIndex = 27
        '
        'LabelControl17
        '
        Me.LabelControl17.Location = New System.Drawing.Point(238, 143)
        Me.LabelControl17.Name = "LabelControl17"
        Me.LabelControl17.Size = New System.Drawing.Size(56, 14)
        Me.LabelControl17.TabIndex = 26
        Me.LabelControl17.Text = "Số lỗi dệt:"
        Me.LabelControl17.Text1 = Nothing
        Me.LabelControl17.Text2 = Nothing
        '
        'nudFiber
        '
        Me.nudFiber.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudFiber.EnterMoveNextControl = True
        Me.nudFiber.FormatString = "N0"
        Me.nudFiber.IsCanEdit = True
        Me.nudFiber.Location = New System.Drawing.Point(380, 71)
        Me.nudFiber.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudFiber.MinValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudFiber.Name = "nudFiber"
        Me.nudFiber.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudFiber.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudFiber.Properties.DisplayFormat.FormatString = "N0"
        Me.nudFiber.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudFiber.Properties.EditFormat.FormatString = "N0"
        Me.nudFiber.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudFiber.Properties.ShowCloseButton = True
        Me.nudFiber.Size = New System.Drawing.Size(80, 20)
        Me.nudFiber.TabIndex = 21
        '
        'LabelControl13
        '
        Me.LabelControl13.Location = New System.Drawing.Point(238, 74)
        Me.LabelControl13.Name = "LabelControl13"
        Me.LabelControl13.Size = New System.Drawing.Size(91, 14)
        Me.LabelControl13.TabIndex = 20
        Me.LabelControl13.Text = "Tổng số sợi dọc:"
        Me.LabelControl13.Text1 = Nothing
        Me.LabelControl13.Text2 = Nothing
        '
        'nudFiberL
        '
        Me.nudFiberL.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudFiberL.EnterMoveNextControl = True
        Me.nudFiberL.FormatString = "N0"
        Me.nudFiberL.IsCanEdit = True
        Me.nudFiberL.Location = New System.Drawing.Point(380, 48)
        Me.nudFiberL.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudFiberL.MinValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudFiberL.Name = "nudFiberL"
        Me.nudFiberL.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudFiberL.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudFiberL.Properties.DisplayFormat.FormatString = "N0"
        Me.nudFiberL.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudFiberL.Properties.EditFormat.FormatString = "N0"
        Me.nudFiberL.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudFiberL.Properties.ShowCloseButton = True
        Me.nudFiberL.Size = New System.Drawing.Size(80, 20)
        Me.nudFiberL.TabIndex = 19
        '
        'LabelControl14
        '
        Me.LabelControl14.Location = New System.Drawing.Point(238, 51)
        Me.LabelControl14.Name = "LabelControl14"
        Me.LabelControl14.Size = New System.Drawing.Size(123, 14)
        Me.LabelControl14.TabIndex = 18
        Me.LabelControl14.Text = "Số sợi dọc (sợi/10cm):"
        Me.LabelControl14.Text1 = Nothing
        Me.LabelControl14.Text2 = Nothing
        '
        'nudFiberW
        '
        Me.nudFiberW.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudFiberW.EnterMoveNextControl = True
        Me.nudFiberW.FormatString = "N0"
        Me.nudFiberW.IsCanEdit = True
        Me.nudFiberW.Location = New System.Drawing.Point(380, 25)
        Me.nudFiberW.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudFiberW.MinValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudFiberW.Name = "nudFiberW"
        Me.nudFiberW.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudFiberW.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudFiberW.Properties.DisplayFormat.FormatString = "N0"
        Me.nudFiberW.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudFiberW.Properties.EditFormat.FormatString = "N0"
        Me.nudFiberW.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudFiberW.Properties.ShowCloseButton = True
        Me.nudFiberW.Size = New System.Drawing.Size(80, 20)
        Me.nudFiberW.TabIndex = 17
        '
        'txtWeave
        '
        Me.txtWeave.EditValue = ""
        Me.txtWeave.EnterMoveNextControl = True
        Me.txtWeave.IsASCII = False
        Me.txtWeave.IsCanEdit = True
        Me.txtWeave.Location = New System.Drawing.Point(71, 186)
        Me.txtWeave.Name = "txtWeave"
        Me.txtWeave.Properties.MaxLength = 200
        Me.txtWeave.Size = New System.Drawing.Size(146, 20)
        Me.txtWeave.TabIndex = 15
        '
        'LabelControl15
        '
        Me.LabelControl15.Location = New System.Drawing.Point(238, 28)
        Me.LabelControl15.Name = "LabelControl15"
        Me.LabelControl15.Size = New System.Drawing.Size(137, 14)
        Me.LabelControl15.TabIndex = 16
        Me.LabelControl15.Text = "Số sợi ngang (sợi/10cm):"
        Me.LabelControl15.Text1 = Nothing
        Me.LabelControl15.Text2 = Nothing
        '
        'nudElasticityL
        '
        Me.nudElasticityL.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudElasticityL.EnterMoveNextControl = True
        Me.nudElasticityL.FormatString = "N2"
        Me.nudElasticityL.IsCanEdit = True
        Me.nudElasticityL.Location = New System.Drawing.Point(380, 117)
        Me.nudElasticityL.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudElasticityL.MinValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudElasticityL.Name = "nudElasticityL"
        Me.nudElasticityL.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudElasticityL.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudElasticityL.Properties.DisplayFormat.FormatString = "N2"
        Me.nudElasticityL.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudElasticityL.Properties.EditFormat.FormatString = "N2"
        Me.nudElasticityL.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudElasticityL.Properties.ShowCloseButton = True
        Me.nudElasticityL.Size = New System.Drawing.Size(80, 20)
        Me.nudElasticityL.TabIndex = 25
        '
        'lbCostName1
        '
        Me.lbCostName1.Location = New System.Drawing.Point(15, 189)
        Me.lbCostName1.Name = "lbCostName1"
        Me.lbCostName1.Size = New System.Drawing.Size(50, 14)
        Me.lbCostName1.TabIndex = 14
        Me.lbCostName1.Text = "Kiểu dệt:"
        Me.lbCostName1.Text1 = Nothing
        Me.lbCostName1.Text2 = Nothing
        '
        'LabelControl11
        '
        Me.LabelControl11.Location = New System.Drawing.Point(238, 120)
        Me.LabelControl11.Name = "LabelControl11"
        Me.LabelControl11.Size = New System.Drawing.Size(86, 14)
        Me.LabelControl11.TabIndex = 24
        Me.LabelControl11.Text = "Độ co giãn dọc:"
        Me.LabelControl11.Text1 = Nothing
        Me.LabelControl11.Text2 = Nothing
        '
        'nudElasticityW
        '
        Me.nudElasticityW.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudElasticityW.EnterMoveNextControl = True
        Me.nudElasticityW.FormatString = "N2"
        Me.nudElasticityW.IsCanEdit = True
        Me.nudElasticityW.Location = New System.Drawing.Point(380, 94)
        Me.nudElasticityW.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudElasticityW.MinValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudElasticityW.Name = "nudElasticityW"
        Me.nudElasticityW.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudElasticityW.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudElasticityW.Properties.DisplayFormat.FormatString = "N2"
        Me.nudElasticityW.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudElasticityW.Properties.EditFormat.FormatString = "N2"
        Me.nudElasticityW.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudElasticityW.Properties.ShowCloseButton = True
        Me.nudElasticityW.Size = New System.Drawing.Size(80, 20)
        Me.nudElasticityW.TabIndex = 23
        '
        'LabelControl12
        '
        Me.LabelControl12.Location = New System.Drawing.Point(238, 97)
        Me.LabelControl12.Name = "LabelControl12"
        Me.LabelControl12.Size = New System.Drawing.Size(100, 14)
        Me.LabelControl12.TabIndex = 22
        Me.LabelControl12.Text = "Độ co giãn ngang:"
        Me.LabelControl12.Text1 = Nothing
        Me.LabelControl12.Text2 = Nothing
        '
        'nudKgfL
        '
        Me.nudKgfL.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudKgfL.EnterMoveNextControl = True
        Me.nudKgfL.FormatString = "N2"
        Me.nudKgfL.IsCanEdit = True
        Me.nudKgfL.Location = New System.Drawing.Point(137, 163)
        Me.nudKgfL.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudKgfL.MinValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudKgfL.Name = "nudKgfL"
        Me.nudKgfL.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudKgfL.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudKgfL.Properties.DisplayFormat.FormatString = "N2"
        Me.nudKgfL.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudKgfL.Properties.EditFormat.FormatString = "N2"
        Me.nudKgfL.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudKgfL.Properties.ShowCloseButton = True
        Me.nudKgfL.Size = New System.Drawing.Size(80, 20)
        Me.nudKgfL.TabIndex = 13
        '
        'LabelControl9
        '
        Me.LabelControl9.Location = New System.Drawing.Point(15, 166)
        Me.LabelControl9.Name = "LabelControl9"
        Me.LabelControl9.Size = New System.Drawing.Size(72, 14)
        Me.LabelControl9.TabIndex = 12
        Me.LabelControl9.Text = "Lực kéo dọc:"
        Me.LabelControl9.Text1 = Nothing
        Me.LabelControl9.Text2 = Nothing
        '
        'nudKgfW
        '
        Me.nudKgfW.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudKgfW.EnterMoveNextControl = True
        Me.nudKgfW.FormatString = "N2"
        Me.nudKgfW.IsCanEdit = True
        Me.nudKgfW.Location = New System.Drawing.Point(137, 140)
        Me.nudKgfW.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudKgfW.MinValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudKgfW.Name = "nudKgfW"
        Me.nudKgfW.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudKgfW.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudKgfW.Properties.DisplayFormat.FormatString = "N2"
        Me.nudKgfW.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudKgfW.Properties.EditFormat.FormatString = "N2"
        Me.nudKgfW.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudKgfW.Properties.ShowCloseButton = True
        Me.nudKgfW.Size = New System.Drawing.Size(80, 20)
        Me.nudKgfW.TabIndex = 11
        '
        'LabelControl10
        '
        Me.LabelControl10.Location = New System.Drawing.Point(15, 143)
        Me.LabelControl10.Name = "LabelControl10"
        Me.LabelControl10.Size = New System.Drawing.Size(86, 14)
        Me.LabelControl10.TabIndex = 10
        Me.LabelControl10.Text = "Lực kéo ngang:"
        Me.LabelControl10.Text1 = Nothing
        Me.LabelControl10.Text2 = Nothing
        '
        'nudGrM1
        '
        Me.nudGrM1.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudGrM1.EnterMoveNextControl = True
        Me.nudGrM1.FormatString = "N2"
        Me.nudGrM1.IsCanEdit = True
        Me.nudGrM1.Location = New System.Drawing.Point(137, 71)
        Me.nudGrM1.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudGrM1.MinValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudGrM1.Name = "nudGrM1"
        Me.nudGrM1.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudGrM1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudGrM1.Properties.DisplayFormat.FormatString = "N2"
        Me.nudGrM1.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudGrM1.Properties.EditFormat.FormatString = "N2"
        Me.nudGrM1.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudGrM1.Properties.ShowCloseButton = True
        Me.nudGrM1.Size = New System.Drawing.Size(80, 20)
        Me.nudGrM1.TabIndex = 5
        '
        'LabelControl8
        '
        Me.LabelControl8.Location = New System.Drawing.Point(15, 74)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New System.Drawing.Size(103, 14)
        Me.LabelControl8.TabIndex = 4
        Me.LabelControl8.Text = "Định lượng (gr/m):"
        Me.LabelControl8.Text1 = Nothing
        Me.LabelControl8.Text2 = Nothing
        '
        'nudGrM2
        '
        Me.nudGrM2.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudGrM2.EnterMoveNextControl = True
        Me.nudGrM2.FormatString = "N2"
        Me.nudGrM2.IsCanEdit = True
        Me.nudGrM2.Location = New System.Drawing.Point(137, 48)
        Me.nudGrM2.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudGrM2.MinValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudGrM2.Name = "nudGrM2"
        Me.nudGrM2.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudGrM2.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudGrM2.Properties.DisplayFormat.FormatString = "N2"
        Me.nudGrM2.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudGrM2.Properties.EditFormat.FormatString = "N2"
        Me.nudGrM2.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudGrM2.Properties.ShowCloseButton = True
        Me.nudGrM2.Size = New System.Drawing.Size(80, 20)
        Me.nudGrM2.TabIndex = 3
        '
        'LabelControl6
        '
        Me.LabelControl6.Location = New System.Drawing.Point(15, 51)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(110, 14)
        Me.LabelControl6.TabIndex = 2
        Me.LabelControl6.Text = "Định lượng (gr/m2):"
        Me.LabelControl6.Text1 = Nothing
        Me.LabelControl6.Text2 = Nothing
        '
        'nudQtyKg
        '
        Me.nudQtyKg.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudQtyKg.EnterMoveNextControl = True
        Me.nudQtyKg.FormatString = "N2"
        Me.nudQtyKg.IsCanEdit = True
        Me.nudQtyKg.Location = New System.Drawing.Point(137, 25)
        Me.nudQtyKg.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudQtyKg.MinValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudQtyKg.Name = "nudQtyKg"
        Me.nudQtyKg.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudQtyKg.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudQtyKg.Properties.DisplayFormat.FormatString = "N2"
        Me.nudQtyKg.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudQtyKg.Properties.EditFormat.FormatString = "N2"
        Me.nudQtyKg.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudQtyKg.Properties.ShowCloseButton = True
        Me.nudQtyKg.Size = New System.Drawing.Size(80, 20)
        Me.nudQtyKg.TabIndex = 1
        '
        'LabelControl7
        '
        Me.LabelControl7.Location = New System.Drawing.Point(15, 28)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(100, 14)
        Me.LabelControl7.TabIndex = 0
        Me.LabelControl7.Text = "Trọng lượng (Kg):"
        Me.LabelControl7.Text1 = Nothing
        Me.LabelControl7.Text2 = Nothing
        '
        'nudLenght
        '
        Me.nudLenght.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudLenght.EnterMoveNextControl = True
        Me.nudLenght.FormatString = "N2"
        Me.nudLenght.IsCanEdit = True
        Me.nudLenght.Location = New System.Drawing.Point(137, 117)
        Me.nudLenght.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudLenght.MinValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudLenght.Name = "nudLenght"
        Me.nudLenght.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudLenght.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudLenght.Properties.DisplayFormat.FormatString = "N2"
        Me.nudLenght.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudLenght.Properties.EditFormat.FormatString = "N2"
        Me.nudLenght.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudLenght.Properties.ShowCloseButton = True
        Me.nudLenght.Size = New System.Drawing.Size(80, 20)
        Me.nudLenght.TabIndex = 9
        '
        'LabelControl5
        '
        Me.LabelControl5.Location = New System.Drawing.Point(15, 120)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(108, 14)
        Me.LabelControl5.TabIndex = 8
        Me.LabelControl5.Text = "Chiều dài cuộn (m):"
        Me.LabelControl5.Text1 = Nothing
        Me.LabelControl5.Text2 = Nothing
        '
        'nudWidth
        '
        Me.nudWidth.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudWidth.EnterMoveNextControl = True
        Me.nudWidth.FormatString = "N2"
        Me.nudWidth.IsCanEdit = True
        Me.nudWidth.Location = New System.Drawing.Point(137, 94)
        Me.nudWidth.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudWidth.MinValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudWidth.Name = "nudWidth"
        Me.nudWidth.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudWidth.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudWidth.Properties.DisplayFormat.FormatString = "N2"
        Me.nudWidth.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudWidth.Properties.EditFormat.FormatString = "N2"
        Me.nudWidth.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudWidth.Properties.ShowCloseButton = True
        Me.nudWidth.Size = New System.Drawing.Size(80, 20)
        Me.nudWidth.TabIndex = 7
        '
        'LabelControl4
        '
        Me.LabelControl4.Location = New System.Drawing.Point(15, 97)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(118, 14)
        Me.LabelControl4.TabIndex = 6
        Me.LabelControl4.Text = "Chiều rộng/khổ (cm):"
        Me.LabelControl4.Text1 = Nothing
        Me.LabelControl4.Text2 = Nothing
        '
        'txtLotID
        '
        Me.txtLotID.EditValue = ""
        Me.txtLotID.Enabled = False
        Me.txtLotID.EnterMoveNextControl = True
        Me.txtLotID.IsASCII = False
        Me.txtLotID.IsCanEdit = False
        Me.txtLotID.Location = New System.Drawing.Point(250, 150)
        Me.txtLotID.Name = "txtLotID"
        Me.txtLotID.Properties.MaxLength = 200
        Me.txtLotID.Size = New System.Drawing.Size(31, 20)
        Me.txtLotID.TabIndex = 3
        '
        'CL_frmItemLot
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1084, 639)
        Me.Controls.Add(Me.grbList)
        Me.Controls.Add(Me.DockPanel1)
        Me.Name = "CL_frmItemLot"
        Me.Padding = New System.Windows.Forms.Padding(0)
        Me.Text = "Số lô, mã cuộn, Serial"
        CType(Me.DockManager1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DockPanel1.ResumeLayout(False)
        Me.DockPanel1_Container.ResumeLayout(False)
        CType(Me.grbList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grbList.ResumeLayout(False)
        CType(Me.dgcList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_PanelControl1.ResumeLayout(False)
        CType(Me.JS_GroupControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_GroupControl3.ResumeLayout(False)
        Me.JS_GroupControl3.PerformLayout()
        CType(Me.txtPack.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtContents.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JS_GroupControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_GroupControl2.ResumeLayout(False)
        Me.JS_GroupControl2.PerformLayout()
        CType(Me.cmbObjMfdID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldExpDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldExpDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldMfdDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldMfdDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbItemID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsLocked.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtLotNo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grbPlastic, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grbPlastic.ResumeLayout(False)
        Me.grbPlastic.PerformLayout()
        CType(Me.nudError2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudError1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudFiber.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudFiberL.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudFiberW.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtWeave.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudElasticityL.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudElasticityW.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudKgfL.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudKgfW.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudGrM1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudGrM2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudQtyKg.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLenght.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudWidth.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtLotID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DockManager1 As DevExpress.XtraBars.Docking.DockManager
    Friend WithEvents DockPanel1 As DevExpress.XtraBars.Docking.DockPanel
    Friend WithEvents DockPanel1_Container As DevExpress.XtraBars.Docking.ControlContainer
    Friend WithEvents grbList As JS_GroupControl
    Friend WithEvents JS_FindBar1 As Welvotro.Libs.JS_FindBar
    Friend WithEvents dgcList As Welvotro.Libs.JS_GridControl
    Friend WithEvents dgvList As Welvotro.Libs.JS_GridView
    Friend WithEvents JS_ActionBar1 As JS_ActionBar
    Friend WithEvents JS_PanelControl1 As JS_PanelControl
    Friend WithEvents JS_GroupControl3 As JS_GroupControl
    Friend WithEvents txtPack As JS_TextBox
    Friend WithEvents JS_Label2 As JS_Label
    Friend WithEvents txtContents As JS_TextBox
    Friend WithEvents JS_Label1 As JS_Label
    Friend WithEvents JS_GroupControl2 As JS_GroupControl
    Friend WithEvents cmbObjMfdID As Welvotro.Libs.JS_Combo
    Friend WithEvents LabelControl18 As JS_Label
    Friend WithEvents cldExpDate As JS_DateEdit
    Friend WithEvents LabelControl3 As JS_Label
    Friend WithEvents cldMfdDate As JS_DateEdit
    Friend WithEvents LabelControl2 As JS_Label
    Friend WithEvents cmbItemID As Welvotro.Libs.JS_Combo
    Friend WithEvents LabelControl1 As JS_Label
    Friend WithEvents chkIsLocked As JS_CheckBox
    Friend WithEvents txtLotNo As JS_TextBox
    Friend WithEvents lbCostID As JS_Label
    Friend WithEvents grbPlastic As Welvotro.Libs.JS_GroupControl
    Friend WithEvents nudError2 As JS_CalcEdit
    Friend WithEvents LabelControl16 As JS_Label
    Friend WithEvents nudError1 As JS_CalcEdit
    Friend WithEvents LabelControl17 As JS_Label
    Friend WithEvents nudFiber As JS_CalcEdit
    Friend WithEvents LabelControl13 As JS_Label
    Friend WithEvents nudFiberL As JS_CalcEdit
    Friend WithEvents LabelControl14 As JS_Label
    Friend WithEvents nudFiberW As JS_CalcEdit
    Friend WithEvents txtWeave As JS_TextBox
    Friend WithEvents LabelControl15 As JS_Label
    Friend WithEvents nudElasticityL As JS_CalcEdit
    Friend WithEvents lbCostName1 As JS_Label
    Friend WithEvents LabelControl11 As JS_Label
    Friend WithEvents nudElasticityW As JS_CalcEdit
    Friend WithEvents LabelControl12 As JS_Label
    Friend WithEvents nudKgfL As JS_CalcEdit
    Friend WithEvents LabelControl9 As JS_Label
    Friend WithEvents nudKgfW As JS_CalcEdit
    Friend WithEvents LabelControl10 As JS_Label
    Friend WithEvents nudGrM1 As JS_CalcEdit
    Friend WithEvents LabelControl8 As JS_Label
    Friend WithEvents nudGrM2 As JS_CalcEdit
    Friend WithEvents LabelControl6 As JS_Label
    Friend WithEvents nudQtyKg As JS_CalcEdit
    Friend WithEvents LabelControl7 As JS_Label
    Friend WithEvents nudLenght As JS_CalcEdit
    Friend WithEvents LabelControl5 As JS_Label
    Friend WithEvents nudWidth As JS_CalcEdit
    Friend WithEvents LabelControl4 As JS_Label
    Friend WithEvents txtLotID As JS_TextBox
End Class
