<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CL_frmItemGrp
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
        Dim ButtonImageOptions16 As DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions = New DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions()
        Dim ButtonImageOptions17 As DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions = New DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CL_frmItemGrp))
        Dim EditorButtonImageOptions1 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject2 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject3 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject4 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions2 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject5 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject6 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject7 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject8 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions3 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject9 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject10 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject11 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject12 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions4 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject13 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject14 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject15 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject16 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions5 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject17 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject18 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject19 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject20 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Me.DockManager1 = New DevExpress.XtraBars.Docking.DockManager(Me.components)
        Me.DockPanel1 = New DevExpress.XtraBars.Docking.DockPanel()
        Me.DockPanel1_Container = New DevExpress.XtraBars.Docking.ControlContainer()
        Me.JS_FindBar1 = New Welvotro.Libs.JS_FindBar()
        Me.grbList = New Welvotro.Libs.JS_GroupControl()
        Me.dgcList = New Welvotro.Libs.JS_GridControl()
        Me.dgvList = New Welvotro.Libs.JS_GridView()
        Me.JS_ActionBar1 = New Welvotro.Libs.JS_ActionBar()
        Me.XtraTabControl1 = New DevExpress.XtraTab.XtraTabControl()
        Me.XtraTabPage1 = New Welvotro.Libs.JS_XtraTabPage()
        Me.JS_Label4 = New Welvotro.Libs.JS_Label()
        Me.nudiSplitMP = New Welvotro.Libs.JS_CalcEdit()
        Me.nudiDecUM3 = New Welvotro.Libs.JS_CalcEdit()
        Me.cmbUMID3 = New Welvotro.Libs.JS_Combo()
        Me.JS_Label3 = New Welvotro.Libs.JS_Label()
        Me.nudiDecUM = New Welvotro.Libs.JS_CalcEdit()
        Me.JS_Label2 = New Welvotro.Libs.JS_Label()
        Me.cmbUMID = New Welvotro.Libs.JS_Combo()
        Me.btnPro = New Welvotro.Libs.JS_Button()
        Me.cmbSaleAcctID = New Welvotro.Libs.JS_Combo()
        Me.LabelControl13 = New Welvotro.Libs.JS_Label()
        Me.cmbCostAcctID = New Welvotro.Libs.JS_Combo()
        Me.LabelControl12 = New Welvotro.Libs.JS_Label()
        Me.btnID = New Welvotro.Libs.JS_Button()
        Me.cmbOffAcctID = New Welvotro.Libs.JS_Combo()
        Me.LabelControl1 = New Welvotro.Libs.JS_Label()
        Me.cmbiItem = New Welvotro.Libs.JS_Combo()
        Me.nudiDecUM2 = New Welvotro.Libs.JS_CalcEdit()
        Me.nudiDecUM1 = New Welvotro.Libs.JS_CalcEdit()
        Me.txtiItemName = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl10 = New Welvotro.Libs.JS_Label()
        Me.cmbStageID = New Welvotro.Libs.JS_Combo()
        Me.cmbVatID2 = New Welvotro.Libs.JS_Combo()
        Me.cmbVatID1 = New Welvotro.Libs.JS_Combo()
        Me.LabelControl9 = New Welvotro.Libs.JS_Label()
        Me.LabelControl8 = New Welvotro.Libs.JS_Label()
        Me.LabelControl7 = New Welvotro.Libs.JS_Label()
        Me.cmbJobID = New Welvotro.Libs.JS_Combo()
        Me.cmbIvmAcctID = New Welvotro.Libs.JS_Combo()
        Me.cmbStoreID = New Welvotro.Libs.JS_Combo()
        Me.LabelControl6 = New Welvotro.Libs.JS_Label()
        Me.LabelControl5 = New Welvotro.Libs.JS_Label()
        Me.LabelControl4 = New Welvotro.Libs.JS_Label()
        Me.cmbUMID2 = New Welvotro.Libs.JS_Combo()
        Me.LabelControl3 = New Welvotro.Libs.JS_Label()
        Me.LabelControl2 = New Welvotro.Libs.JS_Label()
        Me.cmbUMID1 = New Welvotro.Libs.JS_Combo()
        Me.txtItemGrpName2 = New Welvotro.Libs.JS_TextBox()
        Me.txtItemGrpName1 = New Welvotro.Libs.JS_TextBox()
        Me.lbBankName = New Welvotro.Libs.JS_Label()
        Me.txtItemGrpID = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label66 = New Welvotro.Libs.JS_Label()
        Me.XtraTabPage2 = New Welvotro.Libs.JS_XtraTabPage()
        Me.JS_Label1 = New Welvotro.Libs.JS_Label()
        Me.txtRemark = New DevExpress.XtraEditors.MemoEdit()
        Me.chkIsSize = New Welvotro.Libs.JS_CheckBox()
        Me.chkIsAbc = New Welvotro.Libs.JS_CheckBox()
        Me.chkIsColor = New Welvotro.Libs.JS_CheckBox()
        Me.chkIsLotSeri = New Welvotro.Libs.JS_CheckBox()
        Me.chkIsLocked = New Welvotro.Libs.JS_CheckBox()
        Me.btnIvm = New Welvotro.Libs.JS_Button()
        CType(Me.DockManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DockPanel1.SuspendLayout()
        Me.DockPanel1_Container.SuspendLayout()
        CType(Me.grbList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grbList.SuspendLayout()
        CType(Me.dgcList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabControl1.SuspendLayout()
        Me.XtraTabPage1.SuspendLayout()
        CType(Me.nudiSplitMP.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudiDecUM3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbUMID3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudiDecUM.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbUMID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbSaleAcctID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbCostAcctID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbOffAcctID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbiItem.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudiDecUM2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudiDecUM1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtiItemName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbStageID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbVatID2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbVatID1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbJobID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbIvmAcctID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbStoreID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbUMID2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbUMID1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtItemGrpName2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtItemGrpName1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtItemGrpID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabPage2.SuspendLayout()
        CType(Me.txtRemark.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsSize.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsAbc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsColor.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsLotSeri.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.grbList.Controls.Add(Me.XtraTabControl1)
        ButtonImageOptions16.Image = My.Resources.Resources.left_16x16
        ButtonImageOptions17.Image = My.Resources.Resources.up2_16x16
        Me.grbList.CustomHeaderButtons.AddRange(New DevExpress.XtraEditors.ButtonPanel.IBaseButton() {New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton("Tình trạng", False, ButtonImageOptions16, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "Tình trạng chứng từ", -1, True, Nothing, True, False, True, "Status", -1), New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton("Tasks and Logs", False, ButtonImageOptions17, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "Tasks and Logs", -1, True, Nothing, True, False, True, "Task", -1)})
        Me.grbList.CustomHeaderButtonsLocation = DevExpress.Utils.GroupElementLocation.AfterText
        Me.grbList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grbList.IsCanEdit = False
        Me.grbList.Location = New System.Drawing.Point(0, 0)
        Me.grbList.Name = "grbList"
        Me.grbList.Size = New System.Drawing.Size(804, 639)
        Me.grbList.TabIndex = 0
        Me.grbList.Text = "NHÓM HÀNG"
        Me.grbList.Text1 = Nothing
        Me.grbList.Text2 = Nothing
        Me.grbList.Value = CType(0, Byte)
        '
        'dgcList
        '
        Me.dgcList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgcList.Location = New System.Drawing.Point(2, 277)
        Me.dgcList.MainView = Me.dgvList
        Me.dgcList.Name = "dgcList"
        Me.dgcList.Size = New System.Drawing.Size(800, 360)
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
        Me.JS_ActionBar1.Location = New System.Drawing.Point(2, 239)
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
        'XtraTabControl1
        '
        Me.XtraTabControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.XtraTabControl1.Location = New System.Drawing.Point(2, 30)
        Me.XtraTabControl1.Name = "XtraTabControl1"
        Me.XtraTabControl1.SelectedTabPage = Me.XtraTabPage1
        Me.XtraTabControl1.Size = New System.Drawing.Size(800, 209)
        Me.XtraTabControl1.TabIndex = 0
        Me.XtraTabControl1.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.XtraTabPage1, Me.XtraTabPage2})
        '
        'XtraTabPage1
        '
        Me.XtraTabPage1.Controls.Add(Me.btnIvm)
        Me.XtraTabPage1.Controls.Add(Me.JS_Label4)
        Me.XtraTabPage1.Controls.Add(Me.nudiSplitMP)
        Me.XtraTabPage1.Controls.Add(Me.nudiDecUM3)
        Me.XtraTabPage1.Controls.Add(Me.cmbUMID3)
        Me.XtraTabPage1.Controls.Add(Me.JS_Label3)
        Me.XtraTabPage1.Controls.Add(Me.nudiDecUM)
        Me.XtraTabPage1.Controls.Add(Me.JS_Label2)
        Me.XtraTabPage1.Controls.Add(Me.cmbUMID)
        Me.XtraTabPage1.Controls.Add(Me.btnPro)
        Me.XtraTabPage1.Controls.Add(Me.cmbSaleAcctID)
        Me.XtraTabPage1.Controls.Add(Me.LabelControl13)
        Me.XtraTabPage1.Controls.Add(Me.cmbCostAcctID)
        Me.XtraTabPage1.Controls.Add(Me.LabelControl12)
        Me.XtraTabPage1.Controls.Add(Me.btnID)
        Me.XtraTabPage1.Controls.Add(Me.cmbOffAcctID)
        Me.XtraTabPage1.Controls.Add(Me.LabelControl1)
        Me.XtraTabPage1.Controls.Add(Me.cmbiItem)
        Me.XtraTabPage1.Controls.Add(Me.nudiDecUM2)
        Me.XtraTabPage1.Controls.Add(Me.nudiDecUM1)
        Me.XtraTabPage1.Controls.Add(Me.txtiItemName)
        Me.XtraTabPage1.Controls.Add(Me.LabelControl10)
        Me.XtraTabPage1.Controls.Add(Me.cmbStageID)
        Me.XtraTabPage1.Controls.Add(Me.cmbVatID2)
        Me.XtraTabPage1.Controls.Add(Me.cmbVatID1)
        Me.XtraTabPage1.Controls.Add(Me.LabelControl9)
        Me.XtraTabPage1.Controls.Add(Me.LabelControl8)
        Me.XtraTabPage1.Controls.Add(Me.LabelControl7)
        Me.XtraTabPage1.Controls.Add(Me.cmbJobID)
        Me.XtraTabPage1.Controls.Add(Me.cmbIvmAcctID)
        Me.XtraTabPage1.Controls.Add(Me.cmbStoreID)
        Me.XtraTabPage1.Controls.Add(Me.LabelControl6)
        Me.XtraTabPage1.Controls.Add(Me.LabelControl5)
        Me.XtraTabPage1.Controls.Add(Me.LabelControl4)
        Me.XtraTabPage1.Controls.Add(Me.cmbUMID2)
        Me.XtraTabPage1.Controls.Add(Me.LabelControl3)
        Me.XtraTabPage1.Controls.Add(Me.LabelControl2)
        Me.XtraTabPage1.Controls.Add(Me.cmbUMID1)
        Me.XtraTabPage1.Controls.Add(Me.txtItemGrpName2)
        Me.XtraTabPage1.Controls.Add(Me.txtItemGrpName1)
        Me.XtraTabPage1.Controls.Add(Me.lbBankName)
        Me.XtraTabPage1.Controls.Add(Me.txtItemGrpID)
        Me.XtraTabPage1.Controls.Add(Me.JS_Label66)
        Me.XtraTabPage1.Name = "XtraTabPage1"
        Me.XtraTabPage1.Size = New System.Drawing.Size(794, 180)
        Me.XtraTabPage1.Text = "Thông tin cơ bản"
        Me.XtraTabPage1.Text1 = Nothing
        Me.XtraTabPage1.Text2 = Nothing
        '
        'JS_Label4
        '
        Me.JS_Label4.Location = New System.Drawing.Point(545, 13)
        Me.JS_Label4.Name = "JS_Label4"
        Me.JS_Label4.Size = New System.Drawing.Size(160, 14)
        Me.JS_Label4.TabIndex = 29
        Me.JS_Label4.Text = "Mặc định trong Kế hoạch TK:"
        Me.JS_Label4.Text1 = Nothing
        Me.JS_Label4.Text2 = Nothing
        '
        'nudiSplitMP
        '
        Me.nudiSplitMP.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudiSplitMP.EnterMoveNextControl = True
        Me.nudiSplitMP.FormatString = "N0"
        Me.nudiSplitMP.IsCanEdit = True
        Me.nudiSplitMP.Location = New System.Drawing.Point(721, 10)
        Me.nudiSplitMP.MaxValue = New Decimal(New Integer() {4, 0, 0, 0})
        Me.nudiSplitMP.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudiSplitMP.Name = "nudiSplitMP"
        Me.nudiSplitMP.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudiSplitMP.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.OK, "", -1, True, False, False, EditorButtonImageOptions1, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, SerializableAppearanceObject2, SerializableAppearanceObject3, SerializableAppearanceObject4, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.nudiSplitMP.Properties.DisplayFormat.FormatString = "N0"
        Me.nudiSplitMP.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudiSplitMP.Properties.EditFormat.FormatString = "N0"
        Me.nudiSplitMP.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudiSplitMP.Properties.ShowCloseButton = True
        Me.nudiSplitMP.Size = New System.Drawing.Size(40, 20)
        Me.nudiSplitMP.TabIndex = 30
        Me.nudiSplitMP.ToolTip = "0- Lấy theo Phân loại" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "1- Sử dụng hàng tồn" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2- Hàng mua" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "3- Sản xuất" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "4- Gửi gia công"
        '
        'nudiDecUM3
        '
        Me.nudiDecUM3.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudiDecUM3.EnterMoveNextControl = True
        Me.nudiDecUM3.FormatString = "N0"
        Me.nudiDecUM3.IsCanEdit = True
        Me.nudiDecUM3.Location = New System.Drawing.Point(231, 148)
        Me.nudiDecUM3.MaxValue = New Decimal(New Integer() {4, 0, 0, 0})
        Me.nudiDecUM3.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudiDecUM3.Name = "nudiDecUM3"
        Me.nudiDecUM3.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudiDecUM3.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.OK, "", -1, True, False, False, EditorButtonImageOptions2, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject5, SerializableAppearanceObject6, SerializableAppearanceObject7, SerializableAppearanceObject8, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.nudiDecUM3.Properties.DisplayFormat.FormatString = "N0"
        Me.nudiDecUM3.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudiDecUM3.Properties.EditFormat.FormatString = "N0"
        Me.nudiDecUM3.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudiDecUM3.Properties.ShowCloseButton = True
        Me.nudiDecUM3.Size = New System.Drawing.Size(40, 20)
        Me.nudiDecUM3.TabIndex = 20
        Me.nudiDecUM3.ToolTip = "Số số lẻ làm tròn cho ĐVT 3"
        '
        'cmbUMID3
        '
        Me.cmbUMID3.ComboID = ""
        Me.cmbUMID3.DataSource = Nothing
        Me.cmbUMID3.EditValue = ""
        Me.cmbUMID3.EnterMoveNextControl = True
        Me.cmbUMID3.IsCanEdit = True
        Me.cmbUMID3.IsMenuHide = False
        Me.cmbUMID3.Location = New System.Drawing.Point(118, 148)
        Me.cmbUMID3.MenuID = ""
        Me.cmbUMID3.Name = "cmbUMID3"
        Me.cmbUMID3.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbUMID3.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbUMID3.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.OK)})
        Me.cmbUMID3.Properties.CharacterCasing = CharacterCasing.Upper
        Me.cmbUMID3.Properties.MaxLength = 10
        Me.cmbUMID3.Properties.NullText = ""
        Me.cmbUMID3.Size = New System.Drawing.Size(110, 20)
        Me.cmbUMID3.TabIndex = 19
        Me.cmbUMID3.ToolTip = "ĐVT tồn kho phụ 3"
        '
        'JS_Label3
        '
        Me.JS_Label3.Location = New System.Drawing.Point(15, 151)
        Me.JS_Label3.Name = "JS_Label3"
        Me.JS_Label3.Size = New System.Drawing.Size(86, 14)
        Me.JS_Label3.TabIndex = 18
        Me.JS_Label3.Text = "ĐVT tồn kho 3:"
        Me.JS_Label3.Text1 = Nothing
        Me.JS_Label3.Text2 = Nothing
        '
        'nudiDecUM
        '
        Me.nudiDecUM.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudiDecUM.EnterMoveNextControl = True
        Me.nudiDecUM.FormatString = "N0"
        Me.nudiDecUM.IsCanEdit = True
        Me.nudiDecUM.Location = New System.Drawing.Point(231, 79)
        Me.nudiDecUM.MaxValue = New Decimal(New Integer() {4, 0, 0, 0})
        Me.nudiDecUM.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudiDecUM.Name = "nudiDecUM"
        Me.nudiDecUM.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudiDecUM.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.OK, "", -1, True, False, False, EditorButtonImageOptions3, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject9, SerializableAppearanceObject10, SerializableAppearanceObject11, SerializableAppearanceObject12, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.nudiDecUM.Properties.DisplayFormat.FormatString = "N0"
        Me.nudiDecUM.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudiDecUM.Properties.EditFormat.FormatString = "N0"
        Me.nudiDecUM.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudiDecUM.Properties.ShowCloseButton = True
        Me.nudiDecUM.Size = New System.Drawing.Size(40, 20)
        Me.nudiDecUM.TabIndex = 11
        Me.nudiDecUM.ToolTip = "Số số lẻ làm tròn cho ĐVT mua/bán"
        '
        'JS_Label2
        '
        Me.JS_Label2.Location = New System.Drawing.Point(15, 82)
        Me.JS_Label2.Name = "JS_Label2"
        Me.JS_Label2.Size = New System.Drawing.Size(83, 14)
        Me.JS_Label2.TabIndex = 9
        Me.JS_Label2.Text = "ĐVT mua, bán:"
        Me.JS_Label2.Text1 = Nothing
        Me.JS_Label2.Text2 = Nothing
        '
        'cmbUMID
        '
        Me.cmbUMID.ComboID = ""
        Me.cmbUMID.DataSource = Nothing
        Me.cmbUMID.EditValue = ""
        Me.cmbUMID.EnterMoveNextControl = True
        Me.cmbUMID.IsCanEdit = True
        Me.cmbUMID.IsMenuHide = False
        Me.cmbUMID.Location = New System.Drawing.Point(118, 79)
        Me.cmbUMID.MenuID = ""
        Me.cmbUMID.Name = "cmbUMID"
        Me.cmbUMID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbUMID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbUMID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.OK)})
        Me.cmbUMID.Properties.CharacterCasing = CharacterCasing.Upper
        Me.cmbUMID.Properties.MaxLength = 10
        Me.cmbUMID.Properties.NullText = ""
        Me.cmbUMID.Size = New System.Drawing.Size(110, 20)
        Me.cmbUMID.TabIndex = 10
        Me.cmbUMID.ToolTip = "ĐVT sử dụng trong giao dịch Mua/Bán/Gia công."
        '
        'btnPro
        '
        Me.btnPro.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPro.Appearance.Options.UseFont = True
        Me.btnPro.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnPro.ImageOptions.Image = CType(resources.GetObject("btnPro.ImageOptions.Image"), System.Drawing.Image)
        Me.btnPro.IsCanEdit = False
        Me.btnPro.Location = New System.Drawing.Point(628, 147)
        Me.btnPro.MenuStrip = Nothing
        Me.btnPro.Name = "btnPro"
        Me.btnPro.Size = New System.Drawing.Size(133, 23)
        Me.btnPro.TabIndex = 41
        Me.btnPro.TabStop = False
        Me.btnPro.Text = "Thuộc tính tạo mã"
        Me.btnPro.Text1 = Nothing
        Me.btnPro.Text2 = Nothing
        '
        'cmbSaleAcctID
        '
        Me.cmbSaleAcctID.ComboID = ""
        Me.cmbSaleAcctID.DataSource = Nothing
        Me.cmbSaleAcctID.EditValue = ""
        Me.cmbSaleAcctID.EnterMoveNextControl = True
        Me.cmbSaleAcctID.IsCanEdit = True
        Me.cmbSaleAcctID.IsMenuHide = False
        Me.cmbSaleAcctID.Location = New System.Drawing.Point(671, 125)
        Me.cmbSaleAcctID.MenuID = ""
        Me.cmbSaleAcctID.Name = "cmbSaleAcctID"
        Me.cmbSaleAcctID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbSaleAcctID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbSaleAcctID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.OK)})
        Me.cmbSaleAcctID.Properties.CharacterCasing = CharacterCasing.Upper
        Me.cmbSaleAcctID.Properties.MaxLength = 20
        Me.cmbSaleAcctID.Properties.NullText = ""
        Me.cmbSaleAcctID.Size = New System.Drawing.Size(90, 20)
        Me.cmbSaleAcctID.TabIndex = 40
        Me.cmbSaleAcctID.ToolTip = "Tài khoản hạch toán doanh thu bán hàng"
        '
        'LabelControl13
        '
        Me.LabelControl13.Location = New System.Drawing.Point(545, 128)
        Me.LabelControl13.Name = "LabelControl13"
        Me.LabelControl13.Size = New System.Drawing.Size(118, 14)
        Me.LabelControl13.TabIndex = 39
        Me.LabelControl13.Text = "Tài khoản doanh thu:"
        Me.LabelControl13.Text1 = Nothing
        Me.LabelControl13.Text2 = Nothing
        '
        'cmbCostAcctID
        '
        Me.cmbCostAcctID.ComboID = ""
        Me.cmbCostAcctID.DataSource = Nothing
        Me.cmbCostAcctID.EditValue = ""
        Me.cmbCostAcctID.EnterMoveNextControl = True
        Me.cmbCostAcctID.IsCanEdit = True
        Me.cmbCostAcctID.IsMenuHide = False
        Me.cmbCostAcctID.Location = New System.Drawing.Point(671, 102)
        Me.cmbCostAcctID.MenuID = ""
        Me.cmbCostAcctID.Name = "cmbCostAcctID"
        Me.cmbCostAcctID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbCostAcctID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbCostAcctID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.OK)})
        Me.cmbCostAcctID.Properties.CharacterCasing = CharacterCasing.Upper
        Me.cmbCostAcctID.Properties.MaxLength = 20
        Me.cmbCostAcctID.Properties.NullText = ""
        Me.cmbCostAcctID.Size = New System.Drawing.Size(90, 20)
        Me.cmbCostAcctID.TabIndex = 38
        Me.cmbCostAcctID.ToolTip = "Tài khoản hạch toán giá vốn hàng bán"
        '
        'LabelControl12
        '
        Me.LabelControl12.Location = New System.Drawing.Point(545, 105)
        Me.LabelControl12.Name = "LabelControl12"
        Me.LabelControl12.Size = New System.Drawing.Size(100, 14)
        Me.LabelControl12.TabIndex = 37
        Me.LabelControl12.Text = "Tài khoản giá vốn:"
        Me.LabelControl12.Text1 = Nothing
        Me.LabelControl12.Text2 = Nothing
        '
        'btnID
        '
        Me.btnID.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnID.ImageOptions.Image = CType(resources.GetObject("btnID.ImageOptions.Image"), System.Drawing.Image)
        Me.btnID.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnID.IsCanEdit = False
        Me.btnID.Location = New System.Drawing.Point(231, 10)
        Me.btnID.MenuStrip = Nothing
        Me.btnID.Name = "btnID"
        Me.btnID.Size = New System.Drawing.Size(20, 20)
        Me.btnID.TabIndex = 2
        Me.btnID.TabStop = False
        Me.btnID.Text1 = Nothing
        Me.btnID.Text2 = Nothing
        '
        'cmbOffAcctID
        '
        Me.cmbOffAcctID.ComboID = ""
        Me.cmbOffAcctID.DataSource = Nothing
        Me.cmbOffAcctID.EditValue = ""
        Me.cmbOffAcctID.EnterMoveNextControl = True
        Me.cmbOffAcctID.IsCanEdit = True
        Me.cmbOffAcctID.IsMenuHide = False
        Me.cmbOffAcctID.Location = New System.Drawing.Point(671, 79)
        Me.cmbOffAcctID.MenuID = ""
        Me.cmbOffAcctID.Name = "cmbOffAcctID"
        Me.cmbOffAcctID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbOffAcctID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbOffAcctID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.OK)})
        Me.cmbOffAcctID.Properties.CharacterCasing = CharacterCasing.Upper
        Me.cmbOffAcctID.Properties.MaxLength = 20
        Me.cmbOffAcctID.Properties.NullText = ""
        Me.cmbOffAcctID.Size = New System.Drawing.Size(90, 20)
        Me.cmbOffAcctID.TabIndex = 36
        Me.cmbOffAcctID.ToolTip = "Tài khoản hạch toán chi phí giá vốn: Xuất sử dụng, xuất sản xuất,..."
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(545, 82)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(96, 14)
        Me.LabelControl1.TabIndex = 35
        Me.LabelControl1.Text = "Tài khoản chi phí:"
        Me.LabelControl1.Text1 = Nothing
        Me.LabelControl1.Text2 = Nothing
        '
        'cmbiItem
        '
        Me.cmbiItem.ComboID = ""
        Me.cmbiItem.DataSource = Nothing
        Me.cmbiItem.EditValue = ""
        Me.cmbiItem.EnterMoveNextControl = True
        Me.cmbiItem.IsCanEdit = True
        Me.cmbiItem.IsMenuHide = False
        Me.cmbiItem.Location = New System.Drawing.Point(314, 10)
        Me.cmbiItem.MenuID = ""
        Me.cmbiItem.Name = "cmbiItem"
        Me.cmbiItem.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbiItem.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbiItem.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.OK)})
        Me.cmbiItem.Properties.CharacterCasing = CharacterCasing.Upper
        Me.cmbiItem.Properties.NullText = ""
        Me.cmbiItem.Size = New System.Drawing.Size(50, 20)
        Me.cmbiItem.TabIndex = 4
        '
        'nudiDecUM2
        '
        Me.nudiDecUM2.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudiDecUM2.EnterMoveNextControl = True
        Me.nudiDecUM2.FormatString = "N0"
        Me.nudiDecUM2.IsCanEdit = True
        Me.nudiDecUM2.Location = New System.Drawing.Point(231, 125)
        Me.nudiDecUM2.MaxValue = New Decimal(New Integer() {4, 0, 0, 0})
        Me.nudiDecUM2.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudiDecUM2.Name = "nudiDecUM2"
        Me.nudiDecUM2.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudiDecUM2.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.OK, "", -1, True, False, False, EditorButtonImageOptions4, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject13, SerializableAppearanceObject14, SerializableAppearanceObject15, SerializableAppearanceObject16, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.nudiDecUM2.Properties.DisplayFormat.FormatString = "N0"
        Me.nudiDecUM2.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudiDecUM2.Properties.EditFormat.FormatString = "N0"
        Me.nudiDecUM2.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudiDecUM2.Properties.ShowCloseButton = True
        Me.nudiDecUM2.Size = New System.Drawing.Size(40, 20)
        Me.nudiDecUM2.TabIndex = 17
        Me.nudiDecUM2.ToolTip = "Số số lẻ làm tròn cho ĐVT 2"
        '
        'nudiDecUM1
        '
        Me.nudiDecUM1.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudiDecUM1.EnterMoveNextControl = True
        Me.nudiDecUM1.FormatString = "N0"
        Me.nudiDecUM1.IsCanEdit = True
        Me.nudiDecUM1.Location = New System.Drawing.Point(231, 102)
        Me.nudiDecUM1.MaxValue = New Decimal(New Integer() {4, 0, 0, 0})
        Me.nudiDecUM1.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudiDecUM1.Name = "nudiDecUM1"
        Me.nudiDecUM1.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudiDecUM1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.OK, "", -1, True, False, False, EditorButtonImageOptions5, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject17, SerializableAppearanceObject18, SerializableAppearanceObject19, SerializableAppearanceObject20, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.nudiDecUM1.Properties.DisplayFormat.FormatString = "N0"
        Me.nudiDecUM1.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudiDecUM1.Properties.EditFormat.FormatString = "N0"
        Me.nudiDecUM1.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudiDecUM1.Properties.ShowCloseButton = True
        Me.nudiDecUM1.Size = New System.Drawing.Size(40, 20)
        Me.nudiDecUM1.TabIndex = 14
        Me.nudiDecUM1.ToolTip = "Số số lẻ làm tròn cho ĐVT 1"
        '
        'txtiItemName
        '
        Me.txtiItemName.EditValue = ""
        Me.txtiItemName.EnterMoveNextControl = True
        Me.txtiItemName.IsASCII = False
        Me.txtiItemName.IsCanEdit = True
        Me.txtiItemName.Location = New System.Drawing.Point(367, 10)
        Me.txtiItemName.Name = "txtiItemName"
        Me.txtiItemName.Properties.ReadOnly = True
        Me.txtiItemName.Size = New System.Drawing.Size(168, 20)
        Me.txtiItemName.TabIndex = 5
        Me.txtiItemName.TabStop = False
        '
        'LabelControl10
        '
        Me.LabelControl10.Location = New System.Drawing.Point(257, 13)
        Me.LabelControl10.Name = "LabelControl10"
        Me.LabelControl10.Size = New System.Drawing.Size(52, 14)
        Me.LabelControl10.TabIndex = 3
        Me.LabelControl10.Text = "Phân loại:"
        Me.LabelControl10.Text1 = Nothing
        Me.LabelControl10.Text2 = Nothing
        '
        'cmbStageID
        '
        Me.cmbStageID.ComboID = ""
        Me.cmbStageID.DataSource = Nothing
        Me.cmbStageID.EditValue = ""
        Me.cmbStageID.EnterMoveNextControl = True
        Me.cmbStageID.IsCanEdit = True
        Me.cmbStageID.IsMenuHide = False
        Me.cmbStageID.Location = New System.Drawing.Point(435, 148)
        Me.cmbStageID.MenuID = ""
        Me.cmbStageID.Name = "cmbStageID"
        Me.cmbStageID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbStageID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbStageID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.OK)})
        Me.cmbStageID.Properties.CharacterCasing = CharacterCasing.Upper
        Me.cmbStageID.Properties.MaxLength = 10
        Me.cmbStageID.Properties.NullText = ""
        Me.cmbStageID.Size = New System.Drawing.Size(100, 20)
        Me.cmbStageID.TabIndex = 28
        '
        'cmbVatID2
        '
        Me.cmbVatID2.ComboID = ""
        Me.cmbVatID2.DataSource = Nothing
        Me.cmbVatID2.EditValue = ""
        Me.cmbVatID2.EnterMoveNextControl = True
        Me.cmbVatID2.IsCanEdit = True
        Me.cmbVatID2.IsMenuHide = False
        Me.cmbVatID2.Location = New System.Drawing.Point(435, 102)
        Me.cmbVatID2.MenuID = ""
        Me.cmbVatID2.Name = "cmbVatID2"
        Me.cmbVatID2.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbVatID2.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbVatID2.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.OK)})
        Me.cmbVatID2.Properties.CharacterCasing = CharacterCasing.Upper
        Me.cmbVatID2.Properties.MaxLength = 5
        Me.cmbVatID2.Properties.NullText = ""
        Me.cmbVatID2.Size = New System.Drawing.Size(100, 20)
        Me.cmbVatID2.TabIndex = 24
        '
        'cmbVatID1
        '
        Me.cmbVatID1.ComboID = ""
        Me.cmbVatID1.DataSource = Nothing
        Me.cmbVatID1.EditValue = ""
        Me.cmbVatID1.EnterMoveNextControl = True
        Me.cmbVatID1.IsCanEdit = True
        Me.cmbVatID1.IsMenuHide = False
        Me.cmbVatID1.Location = New System.Drawing.Point(435, 79)
        Me.cmbVatID1.MenuID = ""
        Me.cmbVatID1.Name = "cmbVatID1"
        Me.cmbVatID1.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbVatID1.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbVatID1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.OK)})
        Me.cmbVatID1.Properties.CharacterCasing = CharacterCasing.Upper
        Me.cmbVatID1.Properties.MaxLength = 5
        Me.cmbVatID1.Properties.NullText = ""
        Me.cmbVatID1.Size = New System.Drawing.Size(100, 20)
        Me.cmbVatID1.TabIndex = 22
        '
        'LabelControl9
        '
        Me.LabelControl9.Location = New System.Drawing.Point(314, 151)
        Me.LabelControl9.Name = "LabelControl9"
        Me.LabelControl9.Size = New System.Drawing.Size(113, 14)
        Me.LabelControl9.TabIndex = 27
        Me.LabelControl9.Text = "Công đoạn sản xuất:"
        Me.LabelControl9.Text1 = Nothing
        Me.LabelControl9.Text2 = Nothing
        '
        'LabelControl8
        '
        Me.LabelControl8.Location = New System.Drawing.Point(314, 105)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New System.Drawing.Size(107, 14)
        Me.LabelControl8.TabIndex = 23
        Me.LabelControl8.Text = "Thuế GTGT đầu ra:"
        Me.LabelControl8.Text1 = Nothing
        Me.LabelControl8.Text2 = Nothing
        '
        'LabelControl7
        '
        Me.LabelControl7.Location = New System.Drawing.Point(314, 82)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(116, 14)
        Me.LabelControl7.TabIndex = 21
        Me.LabelControl7.Text = "Thuế GTGT đầu vào:"
        Me.LabelControl7.Text1 = Nothing
        Me.LabelControl7.Text2 = Nothing
        '
        'cmbJobID
        '
        Me.cmbJobID.ComboID = ""
        Me.cmbJobID.DataSource = Nothing
        Me.cmbJobID.EditValue = ""
        Me.cmbJobID.EnterMoveNextControl = True
        Me.cmbJobID.IsCanEdit = True
        Me.cmbJobID.IsMenuHide = False
        Me.cmbJobID.Location = New System.Drawing.Point(435, 125)
        Me.cmbJobID.MenuID = ""
        Me.cmbJobID.Name = "cmbJobID"
        Me.cmbJobID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbJobID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbJobID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.OK)})
        Me.cmbJobID.Properties.CharacterCasing = CharacterCasing.Upper
        Me.cmbJobID.Properties.MaxLength = 20
        Me.cmbJobID.Properties.NullText = ""
        Me.cmbJobID.Size = New System.Drawing.Size(100, 20)
        Me.cmbJobID.TabIndex = 26
        '
        'cmbIvmAcctID
        '
        Me.cmbIvmAcctID.ComboID = ""
        Me.cmbIvmAcctID.DataSource = Nothing
        Me.cmbIvmAcctID.EditValue = ""
        Me.cmbIvmAcctID.EnterMoveNextControl = True
        Me.cmbIvmAcctID.IsCanEdit = True
        Me.cmbIvmAcctID.IsMenuHide = False
        Me.cmbIvmAcctID.Location = New System.Drawing.Point(671, 56)
        Me.cmbIvmAcctID.MenuID = ""
        Me.cmbIvmAcctID.Name = "cmbIvmAcctID"
        Me.cmbIvmAcctID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbIvmAcctID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbIvmAcctID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.OK)})
        Me.cmbIvmAcctID.Properties.CharacterCasing = CharacterCasing.Upper
        Me.cmbIvmAcctID.Properties.MaxLength = 20
        Me.cmbIvmAcctID.Properties.NullText = ""
        Me.cmbIvmAcctID.Size = New System.Drawing.Size(90, 20)
        Me.cmbIvmAcctID.TabIndex = 34
        Me.cmbIvmAcctID.ToolTip = "- Tài khoản hạch toán tồn kho: Hàng tồn" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "- Tài khoản hạch toán chi phí: Mua dịch v" & _
                                  "ụ"
        '
        'cmbStoreID
        '
        Me.cmbStoreID.ComboID = ""
        Me.cmbStoreID.DataSource = Nothing
        Me.cmbStoreID.EditValue = ""
        Me.cmbStoreID.EnterMoveNextControl = True
        Me.cmbStoreID.IsCanEdit = True
        Me.cmbStoreID.IsMenuHide = False
        Me.cmbStoreID.Location = New System.Drawing.Point(671, 33)
        Me.cmbStoreID.MenuID = ""
        Me.cmbStoreID.Name = "cmbStoreID"
        Me.cmbStoreID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbStoreID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbStoreID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.OK)})
        Me.cmbStoreID.Properties.CharacterCasing = CharacterCasing.Upper
        Me.cmbStoreID.Properties.MaxLength = 10
        Me.cmbStoreID.Properties.NullText = ""
        Me.cmbStoreID.Size = New System.Drawing.Size(90, 20)
        Me.cmbStoreID.TabIndex = 32
        '
        'LabelControl6
        '
        Me.LabelControl6.Location = New System.Drawing.Point(314, 128)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(114, 14)
        Me.LabelControl6.TabIndex = 25
        Me.LabelControl6.Text = "TTCP tính giá thành:"
        Me.LabelControl6.Text1 = Nothing
        Me.LabelControl6.Text2 = Nothing
        '
        'LabelControl5
        '
        Me.LabelControl5.Location = New System.Drawing.Point(545, 59)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(104, 14)
        Me.LabelControl5.TabIndex = 33
        Me.LabelControl5.Text = "Tài khoản tồn kho:"
        Me.LabelControl5.Text1 = Nothing
        Me.LabelControl5.Text2 = Nothing
        '
        'LabelControl4
        '
        Me.LabelControl4.Location = New System.Drawing.Point(545, 36)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(84, 14)
        Me.LabelControl4.TabIndex = 31
        Me.LabelControl4.Text = "Kho nhập xuất:"
        Me.LabelControl4.Text1 = Nothing
        Me.LabelControl4.Text2 = Nothing
        '
        'cmbUMID2
        '
        Me.cmbUMID2.ComboID = ""
        Me.cmbUMID2.DataSource = Nothing
        Me.cmbUMID2.EditValue = ""
        Me.cmbUMID2.EnterMoveNextControl = True
        Me.cmbUMID2.IsCanEdit = True
        Me.cmbUMID2.IsMenuHide = False
        Me.cmbUMID2.Location = New System.Drawing.Point(118, 125)
        Me.cmbUMID2.MenuID = ""
        Me.cmbUMID2.Name = "cmbUMID2"
        Me.cmbUMID2.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbUMID2.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbUMID2.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.OK)})
        Me.cmbUMID2.Properties.CharacterCasing = CharacterCasing.Upper
        Me.cmbUMID2.Properties.MaxLength = 10
        Me.cmbUMID2.Properties.NullText = ""
        Me.cmbUMID2.Size = New System.Drawing.Size(110, 20)
        Me.cmbUMID2.TabIndex = 16
        Me.cmbUMID2.ToolTip = "ĐVT tồn kho phụ 2"
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(15, 105)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(86, 14)
        Me.LabelControl3.TabIndex = 12
        Me.LabelControl3.Text = "ĐVT tồn kho 1:"
        Me.LabelControl3.Text1 = Nothing
        Me.LabelControl3.Text2 = Nothing
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(15, 128)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(86, 14)
        Me.LabelControl2.TabIndex = 15
        Me.LabelControl2.Text = "ĐVT tồn kho 2:"
        Me.LabelControl2.Text1 = Nothing
        Me.LabelControl2.Text2 = Nothing
        '
        'cmbUMID1
        '
        Me.cmbUMID1.ComboID = ""
        Me.cmbUMID1.DataSource = Nothing
        Me.cmbUMID1.EditValue = ""
        Me.cmbUMID1.EnterMoveNextControl = True
        Me.cmbUMID1.IsCanEdit = True
        Me.cmbUMID1.IsMenuHide = False
        Me.cmbUMID1.Location = New System.Drawing.Point(118, 102)
        Me.cmbUMID1.MenuID = ""
        Me.cmbUMID1.Name = "cmbUMID1"
        Me.cmbUMID1.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbUMID1.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbUMID1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.OK)})
        Me.cmbUMID1.Properties.CharacterCasing = CharacterCasing.Upper
        Me.cmbUMID1.Properties.MaxLength = 10
        Me.cmbUMID1.Properties.NullText = ""
        Me.cmbUMID1.Size = New System.Drawing.Size(110, 20)
        Me.cmbUMID1.TabIndex = 13
        Me.cmbUMID1.ToolTip = "Là ĐVT tồn kho chính của mặt hàng. " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Mọi công thức tính toán điều dựa vào ĐVT nà" & _
                              "y."
        '
        'txtItemGrpName2
        '
        Me.txtItemGrpName2.EditValue = ""
        Me.txtItemGrpName2.EnterMoveNextControl = True
        Me.txtItemGrpName2.IsASCII = False
        Me.txtItemGrpName2.IsCanEdit = True
        Me.txtItemGrpName2.Location = New System.Drawing.Point(118, 56)
        Me.txtItemGrpName2.Name = "txtItemGrpName2"
        Me.txtItemGrpName2.Properties.MaxLength = 250
        Me.txtItemGrpName2.Size = New System.Drawing.Size(417, 20)
        Me.txtItemGrpName2.TabIndex = 8
        '
        'txtItemGrpName1
        '
        Me.txtItemGrpName1.EditValue = ""
        Me.txtItemGrpName1.EnterMoveNextControl = True
        Me.txtItemGrpName1.IsASCII = False
        Me.txtItemGrpName1.IsCanEdit = True
        Me.txtItemGrpName1.Location = New System.Drawing.Point(118, 33)
        Me.txtItemGrpName1.Name = "txtItemGrpName1"
        Me.txtItemGrpName1.Properties.MaxLength = 250
        Me.txtItemGrpName1.Size = New System.Drawing.Size(417, 20)
        Me.txtItemGrpName1.TabIndex = 7
        '
        'lbBankName
        '
        Me.lbBankName.Location = New System.Drawing.Point(15, 36)
        Me.lbBankName.Name = "lbBankName"
        Me.lbBankName.Size = New System.Drawing.Size(93, 14)
        Me.lbBankName.TabIndex = 6
        Me.lbBankName.Text = "Tên Nhóm hàng:"
        Me.lbBankName.Text1 = Nothing
        Me.lbBankName.Text2 = Nothing
        '
        'txtItemGrpID
        '
        Me.txtItemGrpID.EditValue = ""
        Me.txtItemGrpID.EnterMoveNextControl = True
        Me.txtItemGrpID.IsASCII = True
        Me.txtItemGrpID.IsCanEdit = True
        Me.txtItemGrpID.Location = New System.Drawing.Point(118, 10)
        Me.txtItemGrpID.Name = "txtItemGrpID"
        Me.txtItemGrpID.Properties.CharacterCasing = CharacterCasing.Upper
        Me.txtItemGrpID.Properties.MaxLength = 10
        Me.txtItemGrpID.Size = New System.Drawing.Size(110, 20)
        Me.txtItemGrpID.TabIndex = 1
        '
        'JS_Label66
        '
        Me.JS_Label66.Location = New System.Drawing.Point(15, 13)
        Me.JS_Label66.Name = "JS_Label66"
        Me.JS_Label66.Size = New System.Drawing.Size(86, 14)
        Me.JS_Label66.TabIndex = 0
        Me.JS_Label66.Text = "Mã Nhóm hàng:"
        Me.JS_Label66.Text1 = Nothing
        Me.JS_Label66.Text2 = Nothing
        '
        'XtraTabPage2
        '
        Me.XtraTabPage2.Controls.Add(Me.JS_Label1)
        Me.XtraTabPage2.Controls.Add(Me.txtRemark)
        Me.XtraTabPage2.Controls.Add(Me.chkIsSize)
        Me.XtraTabPage2.Controls.Add(Me.chkIsAbc)
        Me.XtraTabPage2.Controls.Add(Me.chkIsColor)
        Me.XtraTabPage2.Controls.Add(Me.chkIsLotSeri)
        Me.XtraTabPage2.Controls.Add(Me.chkIsLocked)
        Me.XtraTabPage2.Name = "XtraTabPage2"
        Me.XtraTabPage2.Size = New System.Drawing.Size(1060, 180)
        Me.XtraTabPage2.Text = "Thông tin khác"
        Me.XtraTabPage2.Text1 = Nothing
        Me.XtraTabPage2.Text2 = Nothing
        '
        'JS_Label1
        '
        Me.JS_Label1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label1.Appearance.Options.UseFont = True
        Me.JS_Label1.Location = New System.Drawing.Point(208, 13)
        Me.JS_Label1.Name = "JS_Label1"
        Me.JS_Label1.Size = New System.Drawing.Size(35, 14)
        Me.JS_Label1.TabIndex = 7
        Me.JS_Label1.Text = "Mô tả:"
        Me.JS_Label1.Text1 = Nothing
        Me.JS_Label1.Text2 = "Descriptions:"
        '
        'txtRemark
        '
        Me.txtRemark.Location = New System.Drawing.Point(283, 12)
        Me.txtRemark.Name = "txtRemark"
        Me.txtRemark.Properties.MaxLength = 1000
        Me.txtRemark.Properties.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtRemark.Size = New System.Drawing.Size(497, 154)
        Me.txtRemark.TabIndex = 8
        '
        'chkIsSize
        '
        Me.chkIsSize.EnterMoveNextControl = True
        Me.chkIsSize.IsCanEdit = True
        Me.chkIsSize.Location = New System.Drawing.Point(15, 33)
        Me.chkIsSize.Name = "chkIsSize"
        Me.chkIsSize.Properties.AutoHeight = False
        Me.chkIsSize.Properties.AutoWidth = True
        Me.chkIsSize.Properties.Caption = "Bắt buộc nhập Mã Size"
        Me.chkIsSize.Size = New System.Drawing.Size(146, 20)
        Me.chkIsSize.TabIndex = 1
        Me.chkIsSize.Text1 = Nothing
        Me.chkIsSize.Text2 = Nothing
        Me.chkIsSize.Value = CType(0, Byte)
        '
        'chkIsAbc
        '
        Me.chkIsAbc.EnterMoveNextControl = True
        Me.chkIsAbc.IsCanEdit = True
        Me.chkIsAbc.Location = New System.Drawing.Point(15, 56)
        Me.chkIsAbc.Name = "chkIsAbc"
        Me.chkIsAbc.Properties.AutoHeight = False
        Me.chkIsAbc.Properties.AutoWidth = True
        Me.chkIsAbc.Properties.Caption = "Bắt buộc nhập Mã Abc"
        Me.chkIsAbc.Size = New System.Drawing.Size(146, 20)
        Me.chkIsAbc.TabIndex = 2
        Me.chkIsAbc.Text1 = Nothing
        Me.chkIsAbc.Text2 = Nothing
        Me.chkIsAbc.Value = CType(0, Byte)
        '
        'chkIsColor
        '
        Me.chkIsColor.EnterMoveNextControl = True
        Me.chkIsColor.IsCanEdit = True
        Me.chkIsColor.Location = New System.Drawing.Point(15, 10)
        Me.chkIsColor.Name = "chkIsColor"
        Me.chkIsColor.Properties.AutoHeight = False
        Me.chkIsColor.Properties.AutoWidth = True
        Me.chkIsColor.Properties.Caption = "Bắt buộc nhập Mã màu"
        Me.chkIsColor.Size = New System.Drawing.Size(148, 20)
        Me.chkIsColor.TabIndex = 0
        Me.chkIsColor.Text1 = Nothing
        Me.chkIsColor.Text2 = Nothing
        Me.chkIsColor.Value = CType(0, Byte)
        '
        'chkIsLotSeri
        '
        Me.chkIsLotSeri.EnterMoveNextControl = True
        Me.chkIsLotSeri.IsCanEdit = True
        Me.chkIsLotSeri.Location = New System.Drawing.Point(15, 79)
        Me.chkIsLotSeri.Name = "chkIsLotSeri"
        Me.chkIsLotSeri.Properties.AutoHeight = False
        Me.chkIsLotSeri.Properties.AutoWidth = True
        Me.chkIsLotSeri.Properties.Caption = "Bắt buộc nhập Số cuộn/Lô/Seri/"
        Me.chkIsLotSeri.Size = New System.Drawing.Size(199, 20)
        Me.chkIsLotSeri.TabIndex = 3
        Me.chkIsLotSeri.Text1 = Nothing
        Me.chkIsLotSeri.Text2 = Nothing
        Me.chkIsLotSeri.Value = CType(0, Byte)
        '
        'chkIsLocked
        '
        Me.chkIsLocked.EnterMoveNextControl = True
        Me.chkIsLocked.IsCanEdit = True
        Me.chkIsLocked.Location = New System.Drawing.Point(15, 146)
        Me.chkIsLocked.Name = "chkIsLocked"
        Me.chkIsLocked.Properties.AutoHeight = False
        Me.chkIsLocked.Properties.AutoWidth = True
        Me.chkIsLocked.Properties.Caption = "Khóa"
        Me.chkIsLocked.Size = New System.Drawing.Size(49, 20)
        Me.chkIsLocked.TabIndex = 6
        Me.chkIsLocked.Text1 = Nothing
        Me.chkIsLocked.Text2 = Nothing
        Me.chkIsLocked.Value = CType(0, Byte)
        '
        'btnIvm
        '
        Me.btnIvm.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnIvm.ImageOptions.Image = CType(resources.GetObject("btnIvm.ImageOptions.Image"), System.Drawing.Image)
        Me.btnIvm.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnIvm.IsCanEdit = False
        Me.btnIvm.Location = New System.Drawing.Point(765, 56)
        Me.btnIvm.MenuStrip = Nothing
        Me.btnIvm.Name = "btnIvm"
        Me.btnIvm.Size = New System.Drawing.Size(20, 20)
        Me.btnIvm.TabIndex = 61
        Me.btnIvm.TabStop = False
        Me.btnIvm.Text1 = Nothing
        Me.btnIvm.Text2 = Nothing
        Me.btnIvm.ToolTip = "Sửa tài khoản tồn kho ở tất cả Phiếu " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "theo tài khoản tồn kho mặc định."
        '
        'CL_frmItemGrp
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1084, 639)
        Me.Controls.Add(Me.grbList)
        Me.Controls.Add(Me.DockPanel1)
        Me.Name = "CL_frmItemGrp"
        Me.Padding = New System.Windows.Forms.Padding(0)
        Me.Text = "Danh mục Nhóm hàng"
        CType(Me.DockManager1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DockPanel1.ResumeLayout(False)
        Me.DockPanel1_Container.ResumeLayout(False)
        CType(Me.grbList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grbList.ResumeLayout(False)
        CType(Me.dgcList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabControl1.ResumeLayout(False)
        Me.XtraTabPage1.ResumeLayout(False)
        Me.XtraTabPage1.PerformLayout()
        CType(Me.nudiSplitMP.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudiDecUM3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbUMID3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudiDecUM.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbUMID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbSaleAcctID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbCostAcctID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbOffAcctID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbiItem.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudiDecUM2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudiDecUM1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtiItemName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbStageID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbVatID2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbVatID1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbJobID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbIvmAcctID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbStoreID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbUMID2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbUMID1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtItemGrpName2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtItemGrpName1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtItemGrpID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabPage2.ResumeLayout(False)
        Me.XtraTabPage2.PerformLayout()
        CType(Me.txtRemark.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsSize.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsAbc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsColor.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsLotSeri.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsLocked.Properties, System.ComponentModel.ISupportInitialize).EndInit()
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
    Friend WithEvents XtraTabControl1 As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents XtraTabPage1 As Welvotro.Libs.JS_XtraTabPage
    Friend WithEvents JS_Label4 As Welvotro.Libs.JS_Label
    Friend WithEvents nudiSplitMP As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents nudiDecUM3 As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents cmbUMID3 As Welvotro.Libs.JS_Combo
    Friend WithEvents JS_Label3 As Welvotro.Libs.JS_Label
    Friend WithEvents nudiDecUM As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents JS_Label2 As Welvotro.Libs.JS_Label
    Friend WithEvents cmbUMID As Welvotro.Libs.JS_Combo
    Friend WithEvents btnPro As Welvotro.Libs.JS_Button
    Friend WithEvents cmbSaleAcctID As Welvotro.Libs.JS_Combo
    Friend WithEvents LabelControl13 As Welvotro.Libs.JS_Label
    Friend WithEvents cmbCostAcctID As Welvotro.Libs.JS_Combo
    Friend WithEvents LabelControl12 As Welvotro.Libs.JS_Label
    Friend WithEvents btnID As Welvotro.Libs.JS_Button
    Friend WithEvents cmbOffAcctID As Welvotro.Libs.JS_Combo
    Friend WithEvents LabelControl1 As Welvotro.Libs.JS_Label
    Friend WithEvents cmbiItem As Welvotro.Libs.JS_Combo
    Friend WithEvents nudiDecUM2 As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents nudiDecUM1 As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents txtiItemName As Welvotro.Libs.JS_TextBox
    Friend WithEvents LabelControl10 As Welvotro.Libs.JS_Label
    Friend WithEvents cmbStageID As Welvotro.Libs.JS_Combo
    Friend WithEvents cmbVatID2 As Welvotro.Libs.JS_Combo
    Friend WithEvents cmbVatID1 As Welvotro.Libs.JS_Combo
    Friend WithEvents LabelControl9 As Welvotro.Libs.JS_Label
    Friend WithEvents LabelControl8 As Welvotro.Libs.JS_Label
    Friend WithEvents LabelControl7 As Welvotro.Libs.JS_Label
    Friend WithEvents cmbJobID As Welvotro.Libs.JS_Combo
    Friend WithEvents cmbIvmAcctID As Welvotro.Libs.JS_Combo
    Friend WithEvents cmbStoreID As Welvotro.Libs.JS_Combo
    Friend WithEvents LabelControl6 As Welvotro.Libs.JS_Label
    Friend WithEvents LabelControl5 As Welvotro.Libs.JS_Label
    Friend WithEvents LabelControl4 As Welvotro.Libs.JS_Label
    Friend WithEvents cmbUMID2 As Welvotro.Libs.JS_Combo
    Friend WithEvents LabelControl3 As Welvotro.Libs.JS_Label
    Friend WithEvents LabelControl2 As Welvotro.Libs.JS_Label
    Friend WithEvents cmbUMID1 As Welvotro.Libs.JS_Combo
    Friend WithEvents txtItemGrpName2 As Welvotro.Libs.JS_TextBox
    Friend WithEvents txtItemGrpName1 As Welvotro.Libs.JS_TextBox
    Friend WithEvents lbBankName As Welvotro.Libs.JS_Label
    Friend WithEvents txtItemGrpID As Welvotro.Libs.JS_TextBox
    Friend WithEvents JS_Label66 As Welvotro.Libs.JS_Label
    Friend WithEvents XtraTabPage2 As Welvotro.Libs.JS_XtraTabPage
    Friend WithEvents JS_Label1 As Welvotro.Libs.JS_Label
    Friend WithEvents txtRemark As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents chkIsSize As Welvotro.Libs.JS_CheckBox
    Friend WithEvents chkIsAbc As Welvotro.Libs.JS_CheckBox
    Friend WithEvents chkIsColor As Welvotro.Libs.JS_CheckBox
    Friend WithEvents chkIsLotSeri As Welvotro.Libs.JS_CheckBox
    Friend WithEvents chkIsLocked As Welvotro.Libs.JS_CheckBox
    Friend WithEvents btnIvm As Welvotro.Libs.JS_Button
End Class
