Imports Welvotro.Libs

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CL_frmBankAcno
    Inherits JS_Form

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CL_frmBankAcno))
        Me.DockManager1 = New DevExpress.XtraBars.Docking.DockManager(Me.components)
        Me.DockPanel1 = New DevExpress.XtraBars.Docking.DockPanel()
        Me.DockPanel1_Container = New DevExpress.XtraBars.Docking.ControlContainer()
        Me.JS_FindBar1 = New Welvotro.Libs.JS_FindBar()
        Me.grbList = New Welvotro.Libs.JS_GroupControl()
        Me.dgcList = New Welvotro.Libs.JS_GridControl()
        Me.dgvList = New Welvotro.Libs.JS_GridView()
        Me.JS_ActionBar1 = New Welvotro.Libs.JS_ActionBar()
        Me.JS_PanelControl1 = New Welvotro.Libs.JS_PanelControl()
        Me.cldContractDate = New Welvotro.Libs.JS_DateEdit()
        Me.JS_Label7 = New Welvotro.Libs.JS_Label()
        Me.txtContractNo = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label6 = New Welvotro.Libs.JS_Label()
        Me.txtBankCity = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label5 = New Welvotro.Libs.JS_Label()
        Me.txtOwnerTel = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label4 = New Welvotro.Libs.JS_Label()
        Me.txtOwnerName = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label1 = New Welvotro.Libs.JS_Label()
        Me.txtOwnerCode = New Welvotro.Libs.JS_TextBox()
        Me.txtOwnerAddr = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label2 = New Welvotro.Libs.JS_Label()
        Me.JS_Label3 = New Welvotro.Libs.JS_Label()
        Me.txtCodeID = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl4 = New Welvotro.Libs.JS_Label()
        Me.txtBankNo = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl1 = New Welvotro.Libs.JS_Label()
        Me.chkIsLocked = New Welvotro.Libs.JS_CheckBox()
        Me.txtBankBranch = New Welvotro.Libs.JS_TextBox()
        Me.txtBankAddress = New Welvotro.Libs.JS_TextBox()
        Me.txtBankName = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl3 = New Welvotro.Libs.JS_Label()
        Me.LabelControl2 = New Welvotro.Libs.JS_Label()
        Me.lbBankName = New Welvotro.Libs.JS_Label()
        Me.txtBankAcNoID = New Welvotro.Libs.JS_TextBox()
        Me.lbBankAcnoID = New Welvotro.Libs.JS_Label()
        CType(Me.DockManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DockPanel1.SuspendLayout()
        Me.DockPanel1_Container.SuspendLayout()
        CType(Me.grbList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grbList.SuspendLayout()
        CType(Me.dgcList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_PanelControl1.SuspendLayout()
        CType(Me.cldContractDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldContractDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtContractNo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtBankCity.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtOwnerTel.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtOwnerName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtOwnerCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtOwnerAddr.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCodeID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtBankNo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsLocked.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtBankBranch.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtBankAddress.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtBankName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtBankAcNoID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.DockPanel1.SavedSizeFactor = 0R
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
        Me.grbList.Text = "TÀI KHOẢN NGÂN HÀNG"
        Me.grbList.Text1 = Nothing
        Me.grbList.Text2 = Nothing
        Me.grbList.Value = CType(0, Byte)
        '
        'dgcList
        '
        Me.dgcList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgcList.Location = New System.Drawing.Point(2, 228)
        Me.dgcList.MainView = Me.dgvList
        Me.dgcList.Name = "dgcList"
        Me.dgcList.Size = New System.Drawing.Size(800, 409)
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
        Me.JS_ActionBar1.Location = New System.Drawing.Point(2, 190)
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
        Me.JS_PanelControl1.Controls.Add(Me.cldContractDate)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label7)
        Me.JS_PanelControl1.Controls.Add(Me.txtContractNo)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label6)
        Me.JS_PanelControl1.Controls.Add(Me.txtBankCity)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label5)
        Me.JS_PanelControl1.Controls.Add(Me.txtOwnerTel)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label4)
        Me.JS_PanelControl1.Controls.Add(Me.txtOwnerName)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label1)
        Me.JS_PanelControl1.Controls.Add(Me.txtOwnerCode)
        Me.JS_PanelControl1.Controls.Add(Me.txtOwnerAddr)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label2)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label3)
        Me.JS_PanelControl1.Controls.Add(Me.txtCodeID)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl4)
        Me.JS_PanelControl1.Controls.Add(Me.txtBankNo)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl1)
        Me.JS_PanelControl1.Controls.Add(Me.chkIsLocked)
        Me.JS_PanelControl1.Controls.Add(Me.txtBankBranch)
        Me.JS_PanelControl1.Controls.Add(Me.txtBankAddress)
        Me.JS_PanelControl1.Controls.Add(Me.txtBankName)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl3)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl2)
        Me.JS_PanelControl1.Controls.Add(Me.lbBankName)
        Me.JS_PanelControl1.Controls.Add(Me.txtBankAcNoID)
        Me.JS_PanelControl1.Controls.Add(Me.lbBankAcnoID)
        Me.JS_PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_PanelControl1.IsCanEdit = False
        Me.JS_PanelControl1.Location = New System.Drawing.Point(2, 30)
        Me.JS_PanelControl1.Margin = New System.Windows.Forms.Padding(3, 3, 3, 10)
        Me.JS_PanelControl1.Name = "JS_PanelControl1"
        Me.JS_PanelControl1.Size = New System.Drawing.Size(800, 160)
        Me.JS_PanelControl1.TabIndex = 0
        Me.JS_PanelControl1.Value = CType(0, Byte)
        '
        'cldContractDate
        '
        Me.cldContractDate.EditValue = Nothing
        Me.cldContractDate.EnterMoveNextControl = True
        Me.cldContractDate.IsCanEdit = True
        Me.cldContractDate.Location = New System.Drawing.Point(352, 56)
        Me.cldContractDate.Name = "cldContractDate"
        Me.cldContractDate.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cldContractDate.Properties.Appearance.Options.UseFont = True
        Me.cldContractDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldContractDate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldContractDate.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.cldContractDate.Properties.ShowOk = DevExpress.Utils.DefaultBoolean.[True]
        Me.cldContractDate.Size = New System.Drawing.Size(100, 20)
        Me.cldContractDate.TabIndex = 9
        '
        'JS_Label7
        '
        Me.JS_Label7.Location = New System.Drawing.Point(298, 59)
        Me.JS_Label7.Name = "JS_Label7"
        Me.JS_Label7.Size = New System.Drawing.Size(49, 14)
        Me.JS_Label7.TabIndex = 8
        Me.JS_Label7.Text = "Ngày hđ:"
        Me.JS_Label7.Text1 = Nothing
        Me.JS_Label7.Text2 = Nothing
        '
        'txtContractNo
        '
        Me.txtContractNo.EditValue = ""
        Me.txtContractNo.EnterMoveNextControl = True
        Me.txtContractNo.IsASCII = False
        Me.txtContractNo.IsCanEdit = True
        Me.txtContractNo.Location = New System.Drawing.Point(112, 56)
        Me.txtContractNo.Name = "txtContractNo"
        Me.txtContractNo.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtContractNo.Properties.MaxLength = 50
        Me.txtContractNo.Size = New System.Drawing.Size(180, 20)
        Me.txtContractNo.TabIndex = 7
        '
        'JS_Label6
        '
        Me.JS_Label6.Location = New System.Drawing.Point(16, 59)
        Me.JS_Label6.Name = "JS_Label6"
        Me.JS_Label6.Size = New System.Drawing.Size(80, 14)
        Me.JS_Label6.TabIndex = 6
        Me.JS_Label6.Text = "Hợp đồng vay:"
        Me.JS_Label6.Text1 = Nothing
        Me.JS_Label6.Text2 = Nothing
        '
        'txtBankCity
        '
        Me.txtBankCity.EditValue = ""
        Me.txtBankCity.EnterMoveNextControl = True
        Me.txtBankCity.IsASCII = False
        Me.txtBankCity.IsCanEdit = True
        Me.txtBankCity.Location = New System.Drawing.Point(352, 102)
        Me.txtBankCity.Name = "txtBankCity"
        Me.txtBankCity.Properties.MaxLength = 200
        Me.txtBankCity.Size = New System.Drawing.Size(124, 20)
        Me.txtBankCity.TabIndex = 15
        '
        'JS_Label5
        '
        Me.JS_Label5.Location = New System.Drawing.Point(298, 105)
        Me.JS_Label5.Name = "JS_Label5"
        Me.JS_Label5.Size = New System.Drawing.Size(48, 14)
        Me.JS_Label5.TabIndex = 14
        Me.JS_Label5.Text = "Tỉnh/Tp:"
        Me.JS_Label5.Text1 = Nothing
        Me.JS_Label5.Text2 = Nothing
        '
        'txtOwnerTel
        '
        Me.txtOwnerTel.EditValue = ""
        Me.txtOwnerTel.EnterMoveNextControl = True
        Me.txtOwnerTel.IsASCII = False
        Me.txtOwnerTel.IsCanEdit = True
        Me.txtOwnerTel.Location = New System.Drawing.Point(575, 102)
        Me.txtOwnerTel.Name = "txtOwnerTel"
        Me.txtOwnerTel.Properties.MaxLength = 200
        Me.txtOwnerTel.Size = New System.Drawing.Size(265, 20)
        Me.txtOwnerTel.TabIndex = 27
        '
        'JS_Label4
        '
        Me.JS_Label4.Location = New System.Drawing.Point(485, 105)
        Me.JS_Label4.Name = "JS_Label4"
        Me.JS_Label4.Size = New System.Drawing.Size(82, 14)
        Me.JS_Label4.TabIndex = 26
        Me.JS_Label4.Text = "Điện thoại/Fax:"
        Me.JS_Label4.Text1 = Nothing
        Me.JS_Label4.Text2 = Nothing
        '
        'txtOwnerName
        '
        Me.txtOwnerName.EditValue = ""
        Me.txtOwnerName.EnterMoveNextControl = True
        Me.txtOwnerName.IsASCII = False
        Me.txtOwnerName.IsCanEdit = True
        Me.txtOwnerName.Location = New System.Drawing.Point(575, 33)
        Me.txtOwnerName.Name = "txtOwnerName"
        Me.txtOwnerName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtOwnerName.Properties.MaxLength = 50
        Me.txtOwnerName.Size = New System.Drawing.Size(265, 20)
        Me.txtOwnerName.TabIndex = 21
        '
        'JS_Label1
        '
        Me.JS_Label1.Location = New System.Drawing.Point(485, 36)
        Me.JS_Label1.Name = "JS_Label1"
        Me.JS_Label1.Size = New System.Drawing.Size(79, 14)
        Me.JS_Label1.TabIndex = 20
        Me.JS_Label1.Text = "Chủ tài khoản:"
        Me.JS_Label1.Text1 = Nothing
        Me.JS_Label1.Text2 = Nothing
        '
        'txtOwnerCode
        '
        Me.txtOwnerCode.EditValue = ""
        Me.txtOwnerCode.EnterMoveNextControl = True
        Me.txtOwnerCode.IsASCII = False
        Me.txtOwnerCode.IsCanEdit = True
        Me.txtOwnerCode.Location = New System.Drawing.Point(575, 79)
        Me.txtOwnerCode.Name = "txtOwnerCode"
        Me.txtOwnerCode.Properties.MaxLength = 200
        Me.txtOwnerCode.Size = New System.Drawing.Size(265, 20)
        Me.txtOwnerCode.TabIndex = 25
        '
        'txtOwnerAddr
        '
        Me.txtOwnerAddr.EditValue = ""
        Me.txtOwnerAddr.EnterMoveNextControl = True
        Me.txtOwnerAddr.IsASCII = False
        Me.txtOwnerAddr.IsCanEdit = True
        Me.txtOwnerAddr.Location = New System.Drawing.Point(575, 56)
        Me.txtOwnerAddr.Name = "txtOwnerAddr"
        Me.txtOwnerAddr.Properties.MaxLength = 200
        Me.txtOwnerAddr.Size = New System.Drawing.Size(265, 20)
        Me.txtOwnerAddr.TabIndex = 23
        '
        'JS_Label2
        '
        Me.JS_Label2.Location = New System.Drawing.Point(485, 82)
        Me.JS_Label2.Name = "JS_Label2"
        Me.JS_Label2.Size = New System.Drawing.Size(84, 14)
        Me.JS_Label2.TabIndex = 24
        Me.JS_Label2.Text = "CMND/PP/MST:"
        Me.JS_Label2.Text1 = Nothing
        Me.JS_Label2.Text2 = Nothing
        '
        'JS_Label3
        '
        Me.JS_Label3.Location = New System.Drawing.Point(485, 59)
        Me.JS_Label3.Name = "JS_Label3"
        Me.JS_Label3.Size = New System.Drawing.Size(78, 14)
        Me.JS_Label3.TabIndex = 22
        Me.JS_Label3.Text = "Địa chỉ chủ tk:"
        Me.JS_Label3.Text1 = Nothing
        Me.JS_Label3.Text2 = Nothing
        '
        'txtCodeID
        '
        Me.txtCodeID.EditValue = ""
        Me.txtCodeID.EnterMoveNextControl = True
        Me.txtCodeID.IsASCII = True
        Me.txtCodeID.IsCanEdit = True
        Me.txtCodeID.Location = New System.Drawing.Point(315, 11)
        Me.txtCodeID.Name = "txtCodeID"
        Me.txtCodeID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCodeID.Properties.MaxLength = 3
        Me.txtCodeID.Size = New System.Drawing.Size(61, 20)
        Me.txtCodeID.TabIndex = 3
        Me.txtCodeID.ToolTip = "Dùng để thiết lập tạo số chứng từ tự động mã riêng, cho phiếu Báo nợ, báo có"
        '
        'LabelControl4
        '
        Me.LabelControl4.Location = New System.Drawing.Point(235, 14)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(75, 14)
        Me.LabelControl4.TabIndex = 2
        Me.LabelControl4.Text = "Mã chứng từ:"
        Me.LabelControl4.Text1 = Nothing
        Me.LabelControl4.Text2 = Nothing
        '
        'txtBankNo
        '
        Me.txtBankNo.EditValue = ""
        Me.txtBankNo.EnterMoveNextControl = True
        Me.txtBankNo.IsASCII = False
        Me.txtBankNo.IsCanEdit = True
        Me.txtBankNo.Location = New System.Drawing.Point(112, 33)
        Me.txtBankNo.Name = "txtBankNo"
        Me.txtBankNo.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtBankNo.Properties.MaxLength = 50
        Me.txtBankNo.Size = New System.Drawing.Size(113, 20)
        Me.txtBankNo.TabIndex = 5
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(16, 36)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(72, 14)
        Me.LabelControl1.TabIndex = 4
        Me.LabelControl1.Text = "Số tài khoản:"
        Me.LabelControl1.Text1 = Nothing
        Me.LabelControl1.Text2 = Nothing
        '
        'chkIsLocked
        '
        Me.chkIsLocked.EnterMoveNextControl = True
        Me.chkIsLocked.IsCanEdit = True
        Me.chkIsLocked.Location = New System.Drawing.Point(659, 11)
        Me.chkIsLocked.Name = "chkIsLocked"
        Me.chkIsLocked.Properties.AutoHeight = False
        Me.chkIsLocked.Properties.AutoWidth = True
        Me.chkIsLocked.Properties.Caption = "Khóa"
        Me.chkIsLocked.Size = New System.Drawing.Size(49, 20)
        Me.chkIsLocked.TabIndex = 19
        Me.chkIsLocked.TabStop = False
        Me.chkIsLocked.Text1 = Nothing
        Me.chkIsLocked.Text2 = Nothing
        Me.chkIsLocked.Value = 0
        '
        'txtBankBranch
        '
        Me.txtBankBranch.EditValue = ""
        Me.txtBankBranch.EnterMoveNextControl = True
        Me.txtBankBranch.IsASCII = False
        Me.txtBankBranch.IsCanEdit = True
        Me.txtBankBranch.Location = New System.Drawing.Point(112, 102)
        Me.txtBankBranch.Name = "txtBankBranch"
        Me.txtBankBranch.Properties.MaxLength = 200
        Me.txtBankBranch.Size = New System.Drawing.Size(180, 20)
        Me.txtBankBranch.TabIndex = 13
        '
        'txtBankAddress
        '
        Me.txtBankAddress.EditValue = ""
        Me.txtBankAddress.EnterMoveNextControl = True
        Me.txtBankAddress.IsASCII = False
        Me.txtBankAddress.IsCanEdit = True
        Me.txtBankAddress.Location = New System.Drawing.Point(112, 125)
        Me.txtBankAddress.Name = "txtBankAddress"
        Me.txtBankAddress.Properties.MaxLength = 250
        Me.txtBankAddress.Size = New System.Drawing.Size(364, 20)
        Me.txtBankAddress.TabIndex = 17
        '
        'txtBankName
        '
        Me.txtBankName.EditValue = ""
        Me.txtBankName.EnterMoveNextControl = True
        Me.txtBankName.IsASCII = False
        Me.txtBankName.IsCanEdit = True
        Me.txtBankName.Location = New System.Drawing.Point(112, 79)
        Me.txtBankName.Name = "txtBankName"
        Me.txtBankName.Properties.MaxLength = 200
        Me.txtBankName.Size = New System.Drawing.Size(364, 20)
        Me.txtBankName.TabIndex = 11
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(16, 128)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(81, 14)
        Me.LabelControl3.TabIndex = 16
        Me.LabelControl3.Text = "Địa chỉ n.hàng:"
        Me.LabelControl3.Text1 = Nothing
        Me.LabelControl3.Text2 = Nothing
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(16, 105)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(66, 14)
        Me.LabelControl2.TabIndex = 12
        Me.LabelControl2.Text = "Đơn vị/PGD:"
        Me.LabelControl2.Text1 = Nothing
        Me.LabelControl2.Text2 = Nothing
        '
        'lbBankName
        '
        Me.lbBankName.Location = New System.Drawing.Point(16, 82)
        Me.lbBankName.Name = "lbBankName"
        Me.lbBankName.Size = New System.Drawing.Size(88, 14)
        Me.lbBankName.TabIndex = 10
        Me.lbBankName.Text = "Tên ngân hàng:"
        Me.lbBankName.Text1 = Nothing
        Me.lbBankName.Text2 = Nothing
        '
        'txtBankAcNoID
        '
        Me.txtBankAcNoID.EditValue = ""
        Me.txtBankAcNoID.EnterMoveNextControl = True
        Me.txtBankAcNoID.IsASCII = True
        Me.txtBankAcNoID.IsCanEdit = True
        Me.txtBankAcNoID.Location = New System.Drawing.Point(112, 11)
        Me.txtBankAcNoID.Name = "txtBankAcNoID"
        Me.txtBankAcNoID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtBankAcNoID.Properties.MaxLength = 10
        Me.txtBankAcNoID.Size = New System.Drawing.Size(113, 20)
        Me.txtBankAcNoID.TabIndex = 1
        '
        'lbBankAcnoID
        '
        Me.lbBankAcnoID.Location = New System.Drawing.Point(16, 14)
        Me.lbBankAcnoID.Name = "lbBankAcnoID"
        Me.lbBankAcnoID.Size = New System.Drawing.Size(73, 14)
        Me.lbBankAcnoID.TabIndex = 0
        Me.lbBankAcnoID.Text = "Mã tài khoản:"
        Me.lbBankAcnoID.Text1 = Nothing
        Me.lbBankAcnoID.Text2 = Nothing
        '
        'CL_frmBankAcno
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1084, 639)
        Me.Controls.Add(Me.grbList)
        Me.Controls.Add(Me.DockPanel1)
        Me.Name = "CL_frmBankAcno"
        Me.Padding = New System.Windows.Forms.Padding(0)
        Me.Text = "Tài khoản ngân hàng"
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
        CType(Me.cldContractDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldContractDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtContractNo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtBankCity.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtOwnerTel.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtOwnerName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtOwnerCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtOwnerAddr.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCodeID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtBankNo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsLocked.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtBankBranch.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtBankAddress.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtBankName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtBankAcNoID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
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
    Friend WithEvents txtBankCity As Libs.JS_TextBox
    Friend WithEvents JS_Label5 As Libs.JS_Label
    Friend WithEvents txtOwnerTel As Libs.JS_TextBox
    Friend WithEvents JS_Label4 As Libs.JS_Label
    Friend WithEvents txtOwnerName As Libs.JS_TextBox
    Friend WithEvents JS_Label1 As Libs.JS_Label
    Friend WithEvents txtOwnerCode As Libs.JS_TextBox
    Friend WithEvents txtOwnerAddr As Libs.JS_TextBox
    Friend WithEvents JS_Label2 As Libs.JS_Label
    Friend WithEvents JS_Label3 As Libs.JS_Label
    Friend WithEvents txtCodeID As Libs.JS_TextBox
    Friend WithEvents LabelControl4 As Libs.JS_Label
    Friend WithEvents txtBankNo As Libs.JS_TextBox
    Friend WithEvents LabelControl1 As Libs.JS_Label
    Friend WithEvents chkIsLocked As Libs.JS_CheckBox
    Friend WithEvents txtBankBranch As Libs.JS_TextBox
    Friend WithEvents txtBankAddress As Libs.JS_TextBox
    Friend WithEvents txtBankName As Libs.JS_TextBox
    Friend WithEvents LabelControl3 As Libs.JS_Label
    Friend WithEvents LabelControl2 As Libs.JS_Label
    Friend WithEvents lbBankName As Libs.JS_Label
    Friend WithEvents txtBankAcNoID As Libs.JS_TextBox
    Friend WithEvents lbBankAcnoID As Libs.JS_Label
    Friend WithEvents cldContractDate As Libs.JS_DateEdit
    Friend WithEvents JS_Label7 As Libs.JS_Label
    Friend WithEvents txtContractNo As Libs.JS_TextBox
    Friend WithEvents JS_Label6 As Libs.JS_Label
End Class
