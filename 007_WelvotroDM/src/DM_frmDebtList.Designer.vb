Imports Welvotro.Libs
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DM_frmDebtList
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
        components = New System.ComponentModel.Container()
        Dim ButtonImageOptions1 As DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions = New DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DM_frmDebtList))
        Me.DockManager1 = New DevExpress.XtraBars.Docking.DockManager(Me.components)
        Me.DockPanel1 = New DevExpress.XtraBars.Docking.DockPanel()
        Me.DockPanel1_Container = New DevExpress.XtraBars.Docking.ControlContainer()
        Me.JS_FindBar1 = New Welvotro.Libs.JS_FindBar()
        Me.grbList = New Welvotro.Libs.JS_GroupControl()
        Me.dgcList = New Welvotro.Libs.JS_GridControl()
        Me.dgvList = New Welvotro.Libs.JS_GridView()
        Me.JS_ActionBar1 = New Welvotro.Libs.JS_ActionBar()
        Me.JS_PanelControl1 = New Welvotro.Libs.JS_PanelControl()
        Me.JS_Label2 = New Welvotro.Libs.JS_Label()
        Me.txtInvForm = New Welvotro.Libs.JS_TextBox()
        Me.btnDMI = New Welvotro.Libs.JS_Button()
        Me.slkCreditID = New Welvotro.Libs.JS_Search()
        Me.dgvCreditID = New Welvotro.Libs.JS_GridView()
        Me.JS_Label1 = New Welvotro.Libs.JS_Label()
        Me.slkProjID = New Welvotro.Libs.JS_Search()
        Me.dgvProjID = New Welvotro.Libs.JS_GridView()
        Me.slkStaffID = New Welvotro.Libs.JS_Search()
        Me.dgvStaffID = New Welvotro.Libs.JS_GridView()
        Me.slkDebtObjID = New Welvotro.Libs.JS_Search()
        Me.dgvDebtObjID = New Welvotro.Libs.JS_GridView()
        Me.slkDealObjID = New Welvotro.Libs.JS_Search()
        Me.dgvDealObjID = New Welvotro.Libs.JS_GridView()
        Me.LabelControl10 = New Welvotro.Libs.JS_Label()
        Me.txtDebtID = New Welvotro.Libs.JS_TextBox()
        Me.txtTransName = New Welvotro.Libs.JS_TextBox()
        Me.cmbTransID = New Welvotro.Libs.JS_Combo()
        Me.LabelControl9 = New Welvotro.Libs.JS_Label()
        Me.btnAutoID = New Welvotro.Libs.JS_Button()
        Me.txtRefID = New Welvotro.Libs.JS_TextBox()
        Me.cldInvDate = New Welvotro.Libs.JS_DateEdit()
        Me.LabelControl21 = New Welvotro.Libs.JS_Label()
        Me.LabelControl20 = New Welvotro.Libs.JS_Label()
        Me.LabelControl19 = New Welvotro.Libs.JS_Label()
        Me.nudDisPer = New Welvotro.Libs.JS_CalcEdit()
        Me.cldDueDate = New Welvotro.Libs.JS_DateEdit()
        Me.cldDisDate = New Welvotro.Libs.JS_DateEdit()
        Me.LabelControl18 = New Welvotro.Libs.JS_Label()
        Me.LabelControl17 = New Welvotro.Libs.JS_Label()
        Me.LabelControl16 = New Welvotro.Libs.JS_Label()
        Me.cldRefDate = New Welvotro.Libs.JS_DateEdit()
        Me.LabelControl14 = New Welvotro.Libs.JS_Label()
        Me.LabelControl12 = New Welvotro.Libs.JS_Label()
        Me.LabelControl11 = New Welvotro.Libs.JS_Label()
        Me.txtInvNo = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl8 = New Welvotro.Libs.JS_Label()
        Me.cmbDebtAcctID = New Welvotro.Libs.JS_Combo()
        Me.LabelControl7 = New Welvotro.Libs.JS_Label()
        Me.nudOrglRate = New Welvotro.Libs.JS_CalcEdit()
        Me.cmbOrglID = New Welvotro.Libs.JS_Combo()
        Me.LabelControl6 = New Welvotro.Libs.JS_Label()
        Me.LabelControl5 = New Welvotro.Libs.JS_Label()
        Me.cmbiData = New Welvotro.Libs.JS_Combo()
        Me.cldDebtDate = New Welvotro.Libs.JS_DateEdit()
        Me.lbliData = New Welvotro.Libs.JS_Label()
        Me.LabelControl3 = New Welvotro.Libs.JS_Label()
        Me.txtInvRemark = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl2 = New Welvotro.Libs.JS_Label()
        Me.cmbBranchID = New Welvotro.Libs.JS_Combo()
        Me.txtInvSeri = New Welvotro.Libs.JS_TextBox()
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
        CType(Me.txtInvForm.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.slkCreditID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvCreditID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.slkProjID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvProjID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.slkStaffID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvStaffID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.slkDebtObjID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvDebtObjID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.slkDealObjID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvDealObjID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDebtID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTransName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbTransID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRefID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldInvDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldInvDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudDisPer.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldDueDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldDueDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldDisDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldDisDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldRefDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldRefDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtInvNo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbDebtAcctID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudOrglRate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbOrglID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbiData.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldDebtDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldDebtDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtInvRemark.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbBranchID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtInvSeri.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.DockPanel1.Size = New System.Drawing.Size(280, 568)
        Me.DockPanel1.Text = "Công cụ Tìm kiếm"
        '
        'DockPanel1_Container
        '
        Me.DockPanel1_Container.AutoScroll = True
        Me.DockPanel1_Container.Controls.Add(Me.JS_FindBar1)
        Me.DockPanel1_Container.Location = New System.Drawing.Point(4, 26)
        Me.DockPanel1_Container.Name = "DockPanel1_Container"
        Me.DockPanel1_Container.Size = New System.Drawing.Size(273, 539)
        Me.DockPanel1_Container.TabIndex = 0
        '
        'JS_FindBar1
        '
        Me.JS_FindBar1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.JS_FindBar1.IsCustomImp = False
        Me.JS_FindBar1.IsExcelUpdate = False
        Me.JS_FindBar1.Location = New System.Drawing.Point(0, 0)
        Me.JS_FindBar1.Name = "JS_FindBar1"
        Me.JS_FindBar1.SelectedVisible = False
        Me.JS_FindBar1.Size = New System.Drawing.Size(273, 539)
        Me.JS_FindBar1.TabIndex = 0
        '
        'grbList
        '
        Me.grbList.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grbList.AppearanceCaption.Options.UseFont = True
        Me.grbList.CaptionImageOptions.Image = My.Resources.Resources.Notes2
        Me.grbList.Controls.Add(Me.dgcList)
        Me.grbList.Controls.Add(Me.JS_ActionBar1)
        Me.grbList.Controls.Add(Me.JS_PanelControl1)
        ButtonImageOptions1.Image = My.Resources.Resources.Notes2
        Me.grbList.CustomHeaderButtons.AddRange(New DevExpress.XtraEditors.ButtonPanel.IBaseButton() {New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton("Xem công nợ", False, ButtonImageOptions1, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "Xem nhanh số dư công nợ", -1, True, Nothing, True, False, True, "Bal", -1)})
        Me.grbList.CustomHeaderButtonsLocation = DevExpress.Utils.GroupElementLocation.AfterText
        Me.grbList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grbList.IsCanEdit = False
        Me.grbList.Location = New System.Drawing.Point(0, 0)
        Me.grbList.Name = "grbList"
        Me.grbList.Size = New System.Drawing.Size(810, 568)
        Me.grbList.TabIndex = 0
        Me.grbList.Text = "CHỨNG TỪ CÔNG NỢ"
        Me.grbList.Value = CType(0, Byte)
        '
        'dgcList
        '
        Me.dgcList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgcList.Location = New System.Drawing.Point(2, 242)
        Me.dgcList.MainView = Me.dgvList
        Me.dgcList.Name = "dgcList"
        Me.dgcList.Size = New System.Drawing.Size(806, 324)
        Me.dgcList.TabIndex = 2
        Me.dgcList.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvList})
        '
        'dgvList
        '
        Me.dgvList.GridControl = Me.dgcList
        Me.dgvList.Name = "dgvList"
        '
        'JS_ActionBar1
        '
        Me.JS_ActionBar1.AddEnable = True
        Me.JS_ActionBar1.AddImage = CType(resources.GetObject("JS_ActionBar1.AddImage"), System.Drawing.Image)
        Me.JS_ActionBar1.AddText = "Thêm"
        Me.JS_ActionBar1.AddToolTip = "Thêm mới (Ctrl+T)"
        Me.JS_ActionBar1.AddVisible = True
        Me.JS_ActionBar1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_ActionBar1.Appearance.Options.UseFont = True
        Me.JS_ActionBar1.CloseEnable = True
        Me.JS_ActionBar1.CloseImage = CType(resources.GetObject("JS_ActionBar1.CloseImage"), System.Drawing.Image)
        Me.JS_ActionBar1.CloseText = "Đóng"
        Me.JS_ActionBar1.CloseVisible = True
        Me.JS_ActionBar1.DelEnable = True
        Me.JS_ActionBar1.DelImage = CType(resources.GetObject("JS_ActionBar1.DelImage"), System.Drawing.Image)
        Me.JS_ActionBar1.DelText = "Xóa"
        Me.JS_ActionBar1.DelToolTip = "Xóa (Ctrl+B)"
        Me.JS_ActionBar1.DelVisible = True
        Me.JS_ActionBar1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_ActionBar1.EditEnable = True
        Me.JS_ActionBar1.EditImage = CType(resources.GetObject("JS_ActionBar1.EditImage"), System.Drawing.Image)
        Me.JS_ActionBar1.EditText = "Sửa"
        Me.JS_ActionBar1.EditToolTip = "Sửa (Ctrl+E)"
        Me.JS_ActionBar1.EditVisible = True
        Me.JS_ActionBar1.IsShowAlert = True
        Me.JS_ActionBar1.Location = New System.Drawing.Point(2, 204)
        Me.JS_ActionBar1.Margin = New System.Windows.Forms.Padding(0)
        Me.JS_ActionBar1.Name = "JS_ActionBar1"
        Me.JS_ActionBar1.NaviEnable = True
        Me.JS_ActionBar1.NaviVisible = True
        Me.JS_ActionBar1.PrintEnable = True
        Me.JS_ActionBar1.PrintImage = CType(resources.GetObject("JS_ActionBar1.PrintImage"), System.Drawing.Image)
        Me.JS_ActionBar1.PrintText = "Xem/In"
        Me.JS_ActionBar1.PrintToolTip = "Xem trước khi in (Ctrl+I)"
        Me.JS_ActionBar1.PrintVisible = True
        Me.JS_ActionBar1.SaveEnable = True
        Me.JS_ActionBar1.SaveImage = CType(resources.GetObject("JS_ActionBar1.SaveImage"), System.Drawing.Image)
        Me.JS_ActionBar1.SaveText = "Lưu"
        Me.JS_ActionBar1.SaveToolTip = "Lưu (Ctrl+L)"
        Me.JS_ActionBar1.SaveVisible = True
        Me.JS_ActionBar1.Size = New System.Drawing.Size(806, 38)
        Me.JS_ActionBar1.TabIndex = 1
        Me.JS_ActionBar1.UndoEnable = True
        Me.JS_ActionBar1.UndoImage = CType(resources.GetObject("JS_ActionBar1.UndoImage"), System.Drawing.Image)
        Me.JS_ActionBar1.UndoText = "Khôi phục"
        Me.JS_ActionBar1.UndoToolTip = "Hủy bỏ (Ctrl+K)"
        Me.JS_ActionBar1.UndoVisible = True
        '
        'JS_PanelControl1
        '
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label2)
        Me.JS_PanelControl1.Controls.Add(Me.txtInvForm)
        Me.JS_PanelControl1.Controls.Add(Me.btnDMI)
        Me.JS_PanelControl1.Controls.Add(Me.slkCreditID)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label1)
        Me.JS_PanelControl1.Controls.Add(Me.slkProjID)
        Me.JS_PanelControl1.Controls.Add(Me.slkStaffID)
        Me.JS_PanelControl1.Controls.Add(Me.slkDebtObjID)
        Me.JS_PanelControl1.Controls.Add(Me.slkDealObjID)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl10)
        Me.JS_PanelControl1.Controls.Add(Me.txtDebtID)
        Me.JS_PanelControl1.Controls.Add(Me.txtTransName)
        Me.JS_PanelControl1.Controls.Add(Me.cmbTransID)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl9)
        Me.JS_PanelControl1.Controls.Add(Me.btnAutoID)
        Me.JS_PanelControl1.Controls.Add(Me.txtRefID)
        Me.JS_PanelControl1.Controls.Add(Me.cldInvDate)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl21)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl20)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl19)
        Me.JS_PanelControl1.Controls.Add(Me.nudDisPer)
        Me.JS_PanelControl1.Controls.Add(Me.cldDueDate)
        Me.JS_PanelControl1.Controls.Add(Me.cldDisDate)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl18)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl17)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl16)
        Me.JS_PanelControl1.Controls.Add(Me.cldRefDate)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl14)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl12)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl11)
        Me.JS_PanelControl1.Controls.Add(Me.txtInvNo)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl8)
        Me.JS_PanelControl1.Controls.Add(Me.cmbDebtAcctID)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl7)
        Me.JS_PanelControl1.Controls.Add(Me.nudOrglRate)
        Me.JS_PanelControl1.Controls.Add(Me.cmbOrglID)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl6)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl5)
        Me.JS_PanelControl1.Controls.Add(Me.cmbiData)
        Me.JS_PanelControl1.Controls.Add(Me.cldDebtDate)
        Me.JS_PanelControl1.Controls.Add(Me.lbliData)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl3)
        Me.JS_PanelControl1.Controls.Add(Me.txtInvRemark)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl2)
        Me.JS_PanelControl1.Controls.Add(Me.cmbBranchID)
        Me.JS_PanelControl1.Controls.Add(Me.txtInvSeri)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl1)
        Me.JS_PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_PanelControl1.IsCanEdit = False
        Me.JS_PanelControl1.Location = New System.Drawing.Point(2, 24)
        Me.JS_PanelControl1.Margin = New System.Windows.Forms.Padding(3, 3, 3, 11)
        Me.JS_PanelControl1.Name = "JS_PanelControl1"
        Me.JS_PanelControl1.Size = New System.Drawing.Size(806, 180)
        Me.JS_PanelControl1.TabIndex = 0
        Me.JS_PanelControl1.Value = CType(0, Byte)
        '
        'JS_Label2
        '
        Me.JS_Label2.Location = New System.Drawing.Point(520, 13)
        Me.JS_Label2.Name = "JS_Label2"
        Me.JS_Label2.Size = New System.Drawing.Size(75, 14)
        Me.JS_Label2.TabIndex = 32
        Me.JS_Label2.Text = "Mẫu hóa đơn:"
        '
        'txtInvForm
        '
        Me.txtInvForm.EditValue = ""
        Me.txtInvForm.EnterMoveNextControl = True
        Me.txtInvForm.IsASCII = False
        Me.txtInvForm.IsCanEdit = True
        Me.txtInvForm.Location = New System.Drawing.Point(612, 10)
        Me.txtInvForm.Name = "txtInvForm"
        Me.txtInvForm.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtInvForm.Properties.MaxLength = 20
        Me.txtInvForm.Size = New System.Drawing.Size(100, 20)
        Me.txtInvForm.TabIndex = 33
        '
        'btnDMI
        '
        Me.btnDMI.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Hide
        Me.btnDMI.ImageOptions.Image = CType(resources.GetObject("btnDMI.ImageOptions.Image"), System.Drawing.Image)
        Me.btnDMI.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnDMI.IsCanEdit = False
        Me.btnDMI.Location = New System.Drawing.Point(485, 125)
        Me.btnDMI.MenuStrip = Nothing
        Me.btnDMI.Name = "btnDMI"
        Me.btnDMI.Size = New System.Drawing.Size(20, 20)
        Me.btnDMI.TabIndex = 29
        Me.btnDMI.TabStop = False
        Me.btnDMI.ToolTip = "Lãi suất vay"
        '
        'slkCreditID
        '
        Me.slkCreditID.EnterMoveNextControl = True
        Me.slkCreditID.IsCanEdit = True
        Me.slkCreditID.IsMenuHide = False
        Me.slkCreditID.Location = New System.Drawing.Point(333, 125)
        Me.slkCreditID.Name = "slkCreditID"
        Me.slkCreditID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkCreditID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkCreditID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.slkCreditID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.slkCreditID.Properties.NullText = ""
        Me.slkCreditID.Properties.PopupView = Me.dgvCreditID
        Me.slkCreditID.Properties.ShowClearButton = False
        Me.slkCreditID.Properties.ValidateOnEnterKey = True
        Me.slkCreditID.Size = New System.Drawing.Size(146, 20)
        Me.slkCreditID.TabIndex = 28
        '
        'dgvCreditID
        '
        Me.dgvCreditID.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.dgvCreditID.Name = "dgvCreditID"
        Me.dgvCreditID.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.dgvCreditID.OptionsView.ShowGroupPanel = False
        '
        'JS_Label1
        '
        Me.JS_Label1.Location = New System.Drawing.Point(254, 128)
        Me.JS_Label1.Name = "JS_Label1"
        Me.JS_Label1.Size = New System.Drawing.Size(73, 14)
        Me.JS_Label1.TabIndex = 27
        Me.JS_Label1.Text = "H.đ tín dụng:"
        '
        'slkProjID
        '
        Me.slkProjID.EnterMoveNextControl = True
        Me.slkProjID.IsCanEdit = True
        Me.slkProjID.IsMenuHide = False
        Me.slkProjID.Location = New System.Drawing.Point(384, 102)
        Me.slkProjID.Name = "slkProjID"
        Me.slkProjID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkProjID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkProjID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.slkProjID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.slkProjID.Properties.NullText = ""
        Me.slkProjID.Properties.PopupView = Me.dgvProjID
        Me.slkProjID.Size = New System.Drawing.Size(121, 20)
        Me.slkProjID.TabIndex = 24
        '
        'dgvProjID
        '
        Me.dgvProjID.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.dgvProjID.Name = "dgvProjID"
        Me.dgvProjID.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.dgvProjID.OptionsView.ShowGroupPanel = False
        '
        'slkStaffID
        '
        Me.slkStaffID.EnterMoveNextControl = True
        Me.slkStaffID.IsCanEdit = True
        Me.slkStaffID.IsMenuHide = False
        Me.slkStaffID.Location = New System.Drawing.Point(105, 125)
        Me.slkStaffID.Name = "slkStaffID"
        Me.slkStaffID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkStaffID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkStaffID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.slkStaffID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.slkStaffID.Properties.NullText = ""
        Me.slkStaffID.Properties.PopupView = Me.dgvStaffID
        Me.slkStaffID.Properties.ShowClearButton = False
        Me.slkStaffID.Properties.ValidateOnEnterKey = True
        Me.slkStaffID.Size = New System.Drawing.Size(134, 20)
        Me.slkStaffID.TabIndex = 26
        '
        'dgvStaffID
        '
        Me.dgvStaffID.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.dgvStaffID.Name = "dgvStaffID"
        Me.dgvStaffID.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.dgvStaffID.OptionsView.ShowGroupPanel = False
        '
        'slkDebtObjID
        '
        Me.slkDebtObjID.EnterMoveNextControl = True
        Me.slkDebtObjID.IsCanEdit = True
        Me.slkDebtObjID.IsMenuHide = False
        Me.slkDebtObjID.Location = New System.Drawing.Point(105, 102)
        Me.slkDebtObjID.Name = "slkDebtObjID"
        Me.slkDebtObjID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkDebtObjID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkDebtObjID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.slkDebtObjID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.slkDebtObjID.Properties.NullText = ""
        Me.slkDebtObjID.Properties.PopupView = Me.dgvDebtObjID
        Me.slkDebtObjID.Properties.ShowClearButton = False
        Me.slkDebtObjID.Properties.ValidateOnEnterKey = True
        Me.slkDebtObjID.Size = New System.Drawing.Size(134, 20)
        Me.slkDebtObjID.TabIndex = 22
        '
        'dgvDebtObjID
        '
        Me.dgvDebtObjID.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.dgvDebtObjID.Name = "dgvDebtObjID"
        Me.dgvDebtObjID.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.dgvDebtObjID.OptionsView.ShowGroupPanel = False
        '
        'slkDealObjID
        '
        Me.slkDealObjID.EnterMoveNextControl = True
        Me.slkDealObjID.IsCanEdit = True
        Me.slkDealObjID.IsMenuHide = False
        Me.slkDealObjID.Location = New System.Drawing.Point(105, 79)
        Me.slkDealObjID.Name = "slkDealObjID"
        Me.slkDealObjID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkDealObjID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkDealObjID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.slkDealObjID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.slkDealObjID.Properties.NullText = ""
        Me.slkDealObjID.Properties.PopupView = Me.dgvDealObjID
        Me.slkDealObjID.Properties.ShowClearButton = False
        Me.slkDealObjID.Properties.ValidateOnEnterKey = True
        Me.slkDealObjID.Size = New System.Drawing.Size(134, 20)
        Me.slkDealObjID.TabIndex = 18
        '
        'dgvDealObjID
        '
        Me.dgvDealObjID.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.dgvDealObjID.Name = "dgvDealObjID"
        Me.dgvDealObjID.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.dgvDealObjID.OptionsView.ShowGroupPanel = False
        '
        'LabelControl10
        '
        Me.LabelControl10.Location = New System.Drawing.Point(16, 128)
        Me.LabelControl10.Name = "LabelControl10"
        Me.LabelControl10.Size = New System.Drawing.Size(72, 14)
        Me.LabelControl10.TabIndex = 25
        Me.LabelControl10.Text = "N.viên QLCN:"
        '
        'txtDebtID
        '
        Me.txtDebtID.EditValue = ""
        Me.txtDebtID.Enabled = False
        Me.txtDebtID.EnterMoveNextControl = True
        Me.txtDebtID.IsASCII = False
        Me.txtDebtID.IsCanEdit = False
        Me.txtDebtID.Location = New System.Drawing.Point(733, 76)
        Me.txtDebtID.Name = "txtDebtID"
        Me.txtDebtID.Properties.MaxLength = 20
        Me.txtDebtID.Properties.ReadOnly = True
        Me.txtDebtID.Size = New System.Drawing.Size(39, 20)
        Me.txtDebtID.TabIndex = 40
        Me.txtDebtID.TabStop = False
        '
        'txtTransName
        '
        Me.txtTransName.EditValue = ""
        Me.txtTransName.Enabled = False
        Me.txtTransName.EnterMoveNextControl = True
        Me.txtTransName.IsASCII = False
        Me.txtTransName.IsCanEdit = False
        Me.txtTransName.Location = New System.Drawing.Point(384, 33)
        Me.txtTransName.Name = "txtTransName"
        Me.txtTransName.Properties.MaxLength = 20
        Me.txtTransName.Properties.ReadOnly = True
        Me.txtTransName.Size = New System.Drawing.Size(121, 20)
        Me.txtTransName.TabIndex = 11
        '
        'cmbTransID
        '
        Me.cmbTransID.EditValue = ""
        Me.cmbTransID.Enabled = False
        Me.cmbTransID.EnterMoveNextControl = True
        Me.cmbTransID.IsCanEdit = False
        Me.cmbTransID.IsMenuHide = False
        Me.cmbTransID.Location = New System.Drawing.Point(321, 33)
        Me.cmbTransID.Name = "cmbTransID"
        Me.cmbTransID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbTransID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbTransID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbTransID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbTransID.Properties.MaxLength = 20
        Me.cmbTransID.Properties.NullText = ""
        Me.cmbTransID.Size = New System.Drawing.Size(60, 20)
        Me.cmbTransID.TabIndex = 10
        Me.cmbTransID.ToolTip = "Nhấn chuột phải để gọi menu"
        '
        'LabelControl9
        '
        Me.LabelControl9.Location = New System.Drawing.Point(254, 36)
        Me.LabelControl9.Name = "LabelControl9"
        Me.LabelControl9.Size = New System.Drawing.Size(59, 14)
        Me.LabelControl9.TabIndex = 9
        Me.LabelControl9.Text = "Nghiệp vụ:"
        '
        'btnAutoID
        '
        Me.btnAutoID.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Hide
        Me.btnAutoID.ImageOptions.Image = CType(resources.GetObject("btnAutoID.ImageOptions.Image"), System.Drawing.Image)
        Me.btnAutoID.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnAutoID.IsCanEdit = False
        Me.btnAutoID.Location = New System.Drawing.Point(244, 10)
        Me.btnAutoID.MenuStrip = Nothing
        Me.btnAutoID.Name = "btnAutoID"
        Me.btnAutoID.Size = New System.Drawing.Size(20, 20)
        Me.btnAutoID.TabIndex = 2
        Me.btnAutoID.TabStop = False
        '
        'txtRefID
        '
        Me.txtRefID.EditValue = ""
        Me.txtRefID.EnterMoveNextControl = True
        Me.txtRefID.IsASCII = True
        Me.txtRefID.IsCanEdit = True
        Me.txtRefID.Location = New System.Drawing.Point(105, 10)
        Me.txtRefID.Name = "txtRefID"
        Me.txtRefID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtRefID.Properties.MaxLength = 15
        Me.txtRefID.Size = New System.Drawing.Size(134, 20)
        Me.txtRefID.TabIndex = 1
        '
        'cldInvDate
        '
        Me.cldInvDate.EditValue = Nothing
        Me.cldInvDate.EnterMoveNextControl = True
        Me.cldInvDate.IsCanEdit = True
        Me.cldInvDate.Location = New System.Drawing.Point(612, 79)
        Me.cldInvDate.Name = "cldInvDate"
        Me.cldInvDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldInvDate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldInvDate.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.cldInvDate.Size = New System.Drawing.Size(100, 20)
        Me.cldInvDate.TabIndex = 39
        '
        'LabelControl21
        '
        Me.LabelControl21.Location = New System.Drawing.Point(520, 82)
        Me.LabelControl21.Name = "LabelControl21"
        Me.LabelControl21.Size = New System.Drawing.Size(81, 14)
        Me.LabelControl21.TabIndex = 38
        Me.LabelControl21.Text = "Ngày Hóa đơn:"
        '
        'LabelControl20
        '
        Me.LabelControl20.Location = New System.Drawing.Point(520, 59)
        Me.LabelControl20.Name = "LabelControl20"
        Me.LabelControl20.Size = New System.Drawing.Size(67, 14)
        Me.LabelControl20.TabIndex = 36
        Me.LabelControl20.Text = "Số hóa đơn:"
        '
        'LabelControl19
        '
        Me.LabelControl19.Location = New System.Drawing.Point(520, 36)
        Me.LabelControl19.Name = "LabelControl19"
        Me.LabelControl19.Size = New System.Drawing.Size(80, 14)
        Me.LabelControl19.TabIndex = 34
        Me.LabelControl19.Text = "Ký hiệu h.đơn:"
        '
        'nudDisPer
        '
        Me.nudDisPer.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudDisPer.EnterMoveNextControl = True
        Me.nudDisPer.FormatString = "N2"
        Me.nudDisPer.IsCanEdit = True
        Me.nudDisPer.Location = New System.Drawing.Point(612, 148)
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
        Me.nudDisPer.Size = New System.Drawing.Size(100, 20)
        Me.nudDisPer.TabIndex = 46
        Me.nudDisPer.ToolTip = "Phần trăm chiết khấu"
        '
        'cldDueDate
        '
        Me.cldDueDate.EditValue = New Date(CType(0, Long))
        Me.cldDueDate.EnterMoveNextControl = True
        Me.cldDueDate.IsCanEdit = True
        Me.cldDueDate.Location = New System.Drawing.Point(612, 125)
        Me.cldDueDate.Name = "cldDueDate"
        Me.cldDueDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldDueDate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldDueDate.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.cldDueDate.Size = New System.Drawing.Size(100, 20)
        Me.cldDueDate.TabIndex = 44
        '
        'cldDisDate
        '
        Me.cldDisDate.EditValue = New Date(CType(0, Long))
        Me.cldDisDate.EnterMoveNextControl = True
        Me.cldDisDate.IsCanEdit = True
        Me.cldDisDate.Location = New System.Drawing.Point(612, 102)
        Me.cldDisDate.Name = "cldDisDate"
        Me.cldDisDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldDisDate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldDisDate.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.cldDisDate.Size = New System.Drawing.Size(100, 20)
        Me.cldDisDate.TabIndex = 42
        '
        'LabelControl18
        '
        Me.LabelControl18.Location = New System.Drawing.Point(520, 151)
        Me.LabelControl18.Name = "LabelControl18"
        Me.LabelControl18.Size = New System.Drawing.Size(78, 14)
        Me.LabelControl18.TabIndex = 45
        Me.LabelControl18.Text = "% chiếc khấu:"
        '
        'LabelControl17
        '
        Me.LabelControl17.Location = New System.Drawing.Point(520, 128)
        Me.LabelControl17.Name = "LabelControl17"
        Me.LabelControl17.Size = New System.Drawing.Size(90, 14)
        Me.LabelControl17.TabIndex = 43
        Me.LabelControl17.Text = "Hạn thanh toán:"
        '
        'LabelControl16
        '
        Me.LabelControl16.Location = New System.Drawing.Point(520, 105)
        Me.LabelControl16.Name = "LabelControl16"
        Me.LabelControl16.Size = New System.Drawing.Size(86, 14)
        Me.LabelControl16.TabIndex = 41
        Me.LabelControl16.Text = "Hạn chiết khấu:"
        '
        'cldRefDate
        '
        Me.cldRefDate.EditValue = Nothing
        Me.cldRefDate.EnterMoveNextControl = True
        Me.cldRefDate.IsCanEdit = True
        Me.cldRefDate.Location = New System.Drawing.Point(105, 33)
        Me.cldRefDate.Name = "cldRefDate"
        Me.cldRefDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldRefDate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldRefDate.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.cldRefDate.Size = New System.Drawing.Size(134, 20)
        Me.cldRefDate.TabIndex = 8
        '
        'LabelControl14
        '
        Me.LabelControl14.Location = New System.Drawing.Point(16, 36)
        Me.LabelControl14.Name = "LabelControl14"
        Me.LabelControl14.Size = New System.Drawing.Size(87, 14)
        Me.LabelControl14.TabIndex = 7
        Me.LabelControl14.Text = "Ngày chứng từ:"
        '
        'LabelControl12
        '
        Me.LabelControl12.Location = New System.Drawing.Point(16, 13)
        Me.LabelControl12.Name = "LabelControl12"
        Me.LabelControl12.Size = New System.Drawing.Size(74, 14)
        Me.LabelControl12.TabIndex = 0
        Me.LabelControl12.Text = "Số chứng từ:"
        '
        'LabelControl11
        '
        Me.LabelControl11.Location = New System.Drawing.Point(254, 105)
        Me.LabelControl11.Name = "LabelControl11"
        Me.LabelControl11.Size = New System.Drawing.Size(97, 14)
        Me.LabelControl11.TabIndex = 23
        Me.LabelControl11.Text = "Công trình dự án:"
        '
        'txtInvNo
        '
        Me.txtInvNo.EditValue = ""
        Me.txtInvNo.EnterMoveNextControl = True
        Me.txtInvNo.IsASCII = False
        Me.txtInvNo.IsCanEdit = True
        Me.txtInvNo.Location = New System.Drawing.Point(612, 56)
        Me.txtInvNo.Name = "txtInvNo"
        Me.txtInvNo.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtInvNo.Properties.MaxLength = 20
        Me.txtInvNo.Size = New System.Drawing.Size(100, 20)
        Me.txtInvNo.TabIndex = 37
        '
        'LabelControl8
        '
        Me.LabelControl8.Location = New System.Drawing.Point(16, 151)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New System.Drawing.Size(53, 14)
        Me.LabelControl8.TabIndex = 30
        Me.LabelControl8.Text = "Nội dung:"
        '
        'cmbDebtAcctID
        '
        Me.cmbDebtAcctID.EditValue = ""
        Me.cmbDebtAcctID.EnterMoveNextControl = True
        Me.cmbDebtAcctID.IsCanEdit = True
        Me.cmbDebtAcctID.IsMenuHide = False
        Me.cmbDebtAcctID.Location = New System.Drawing.Point(384, 79)
        Me.cmbDebtAcctID.Name = "cmbDebtAcctID"
        Me.cmbDebtAcctID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbDebtAcctID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbDebtAcctID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbDebtAcctID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbDebtAcctID.Properties.MaxLength = 20
        Me.cmbDebtAcctID.Properties.NullText = ""
        Me.cmbDebtAcctID.Size = New System.Drawing.Size(121, 20)
        Me.cmbDebtAcctID.TabIndex = 20
        Me.cmbDebtAcctID.ToolTip = "Nhấn chuột phải để gọi menu"
        '
        'LabelControl7
        '
        Me.LabelControl7.Location = New System.Drawing.Point(254, 82)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(106, 14)
        Me.LabelControl7.TabIndex = 19
        Me.LabelControl7.Text = "Tài khoản công nợ:"
        '
        'nudOrglRate
        '
        Me.nudOrglRate.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudOrglRate.EnterMoveNextControl = True
        Me.nudOrglRate.FormatString = "N2"
        Me.nudOrglRate.IsCanEdit = True
        Me.nudOrglRate.Location = New System.Drawing.Point(384, 56)
        Me.nudOrglRate.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudOrglRate.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudOrglRate.Name = "nudOrglRate"
        Me.nudOrglRate.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudOrglRate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.nudOrglRate.Properties.DisplayFormat.FormatString = "N2"
        Me.nudOrglRate.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudOrglRate.Properties.EditFormat.FormatString = "N2"
        Me.nudOrglRate.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudOrglRate.Properties.ShowCloseButton = True
        Me.nudOrglRate.Size = New System.Drawing.Size(121, 20)
        Me.nudOrglRate.TabIndex = 16
        Me.nudOrglRate.ToolTip = "Tỷ giá nguyên tệ"
        '
        'cmbOrglID
        '
        Me.cmbOrglID.EditValue = ""
        Me.cmbOrglID.EnterMoveNextControl = True
        Me.cmbOrglID.IsCanEdit = True
        Me.cmbOrglID.IsMenuHide = False
        Me.cmbOrglID.Location = New System.Drawing.Point(321, 56)
        Me.cmbOrglID.Name = "cmbOrglID"
        Me.cmbOrglID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbOrglID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbOrglID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbOrglID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbOrglID.Properties.MaxLength = 3
        Me.cmbOrglID.Properties.NullText = ""
        Me.cmbOrglID.Size = New System.Drawing.Size(60, 20)
        Me.cmbOrglID.TabIndex = 15
        Me.cmbOrglID.ToolTip = "Nhấn chuột phải để gọi menu"
        '
        'LabelControl6
        '
        Me.LabelControl6.Location = New System.Drawing.Point(16, 105)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(78, 14)
        Me.LabelControl6.TabIndex = 21
        Me.LabelControl6.Text = "Đối tượng CN:"
        '
        'LabelControl5
        '
        Me.LabelControl5.Location = New System.Drawing.Point(254, 59)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(65, 14)
        Me.LabelControl5.TabIndex = 14
        Me.LabelControl5.Text = "Nguyên Tệ:"
        '
        'cmbiData
        '
        Me.cmbiData.EditValue = ""
        Me.cmbiData.EnterMoveNextControl = True
        Me.cmbiData.IsCanEdit = True
        Me.cmbiData.IsMenuHide = False
        Me.cmbiData.Location = New System.Drawing.Point(455, 10)
        Me.cmbiData.Name = "cmbiData"
        Me.cmbiData.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[False]
        Me.cmbiData.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbiData.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbiData.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbiData.Properties.MaxLength = 10
        Me.cmbiData.Properties.NullText = ""
        Me.cmbiData.Size = New System.Drawing.Size(50, 20)
        Me.cmbiData.TabIndex = 6
        Me.cmbiData.ToolTip = "Nhấn chuột phải để gọi menu"
        '
        'cldDebtDate
        '
        Me.cldDebtDate.EditValue = New Date(2016, 7, 20, 0, 0, 0, 0)
        Me.cldDebtDate.EnterMoveNextControl = True
        Me.cldDebtDate.IsCanEdit = True
        Me.cldDebtDate.Location = New System.Drawing.Point(105, 56)
        Me.cldDebtDate.Name = "cldDebtDate"
        Me.cldDebtDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldDebtDate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldDebtDate.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.cldDebtDate.Size = New System.Drawing.Size(134, 20)
        Me.cldDebtDate.TabIndex = 13
        '
        'lbliData
        '
        Me.lbliData.Location = New System.Drawing.Point(387, 13)
        Me.lbliData.Name = "lbliData"
        Me.lbliData.Size = New System.Drawing.Size(65, 14)
        Me.lbliData.TabIndex = 5
        Me.lbliData.Text = "Lớp dữ liệu:"
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(16, 59)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(80, 14)
        Me.LabelControl3.TabIndex = 12
        Me.LabelControl3.Text = "Ngày công nợ:"
        '
        'txtInvRemark
        '
        Me.txtInvRemark.EditValue = ""
        Me.txtInvRemark.EnterMoveNextControl = True
        Me.txtInvRemark.IsASCII = False
        Me.txtInvRemark.IsCanEdit = True
        Me.txtInvRemark.Location = New System.Drawing.Point(105, 148)
        Me.txtInvRemark.Name = "txtInvRemark"
        Me.txtInvRemark.Properties.MaxLength = 250
        Me.txtInvRemark.Size = New System.Drawing.Size(400, 20)
        Me.txtInvRemark.TabIndex = 31
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(16, 82)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(79, 14)
        Me.LabelControl2.TabIndex = 17
        Me.LabelControl2.Text = "Đối tượng GD:"
        '
        'cmbBranchID
        '
        Me.cmbBranchID.EditValue = ""
        Me.cmbBranchID.EnterMoveNextControl = True
        Me.cmbBranchID.IsCanEdit = True
        Me.cmbBranchID.IsMenuHide = False
        Me.cmbBranchID.Location = New System.Drawing.Point(321, 10)
        Me.cmbBranchID.Name = "cmbBranchID"
        Me.cmbBranchID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbBranchID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbBranchID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbBranchID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbBranchID.Properties.MaxLength = 5
        Me.cmbBranchID.Properties.NullText = ""
        Me.cmbBranchID.Size = New System.Drawing.Size(60, 20)
        Me.cmbBranchID.TabIndex = 4
        Me.cmbBranchID.ToolTip = "Nhấn chuột phải để gọi menu"
        '
        'txtInvSeri
        '
        Me.txtInvSeri.EditValue = ""
        Me.txtInvSeri.EnterMoveNextControl = True
        Me.txtInvSeri.IsASCII = False
        Me.txtInvSeri.IsCanEdit = True
        Me.txtInvSeri.Location = New System.Drawing.Point(612, 33)
        Me.txtInvSeri.Name = "txtInvSeri"
        Me.txtInvSeri.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtInvSeri.Properties.MaxLength = 20
        Me.txtInvSeri.Size = New System.Drawing.Size(100, 20)
        Me.txtInvSeri.TabIndex = 35
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(275, 13)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(38, 14)
        Me.LabelControl1.TabIndex = 3
        Me.LabelControl1.Text = "Đơn vị:"
        '
        'DM_frmDebtList
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1090, 568)
        Me.Controls.Add(Me.grbList)
        Me.Controls.Add(Me.DockPanel1)
        Me.Name = "DM_frmDebtList"
        Me.Padding = New System.Windows.Forms.Padding(0)
        Me.Text = "Chứng từ công nợ"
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
        CType(Me.txtInvForm.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.slkCreditID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvCreditID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.slkProjID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvProjID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.slkStaffID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvStaffID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.slkDebtObjID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvDebtObjID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.slkDealObjID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvDealObjID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDebtID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTransName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbTransID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRefID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldInvDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldInvDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDisPer.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldDueDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldDueDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldDisDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldDisDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldRefDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldRefDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtInvNo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbDebtAcctID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudOrglRate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbOrglID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbiData.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldDebtDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldDebtDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtInvRemark.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbBranchID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtInvSeri.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents DockManager1 As DevExpress.XtraBars.Docking.DockManager
    Friend WithEvents DockPanel1 As DevExpress.XtraBars.Docking.DockPanel
    Friend WithEvents DockPanel1_Container As DevExpress.XtraBars.Docking.ControlContainer
    Friend WithEvents grbList As JS_GroupControl
    Friend WithEvents JS_FindBar1 As JS_FindBar
    Friend WithEvents JS_ActionBar1 As JS_ActionBar
    Friend WithEvents JS_PanelControl1 As JS_PanelControl
    Friend WithEvents slkStaffID As JS_Search
    Friend WithEvents dgvStaffID As JS_GridView
    Friend WithEvents slkDebtObjID As JS_Search
    Friend WithEvents dgvDebtObjID As JS_GridView
    Friend WithEvents slkDealObjID As JS_Search
    Friend WithEvents dgvDealObjID As JS_GridView
    Friend WithEvents LabelControl10 As JS_Label
    Friend WithEvents txtDebtID As JS_TextBox
    Friend WithEvents txtTransName As JS_TextBox
    Friend WithEvents cmbTransID As JS_Combo
    Friend WithEvents LabelControl9 As JS_Label
    Friend WithEvents btnAutoID As JS_Button
    Friend WithEvents txtRefID As JS_TextBox
    Friend WithEvents cldInvDate As JS_DateEdit
    Friend WithEvents LabelControl21 As JS_Label
    Friend WithEvents LabelControl20 As JS_Label
    Friend WithEvents LabelControl19 As JS_Label
    Friend WithEvents nudDisPer As JS_CalcEdit
    Friend WithEvents cldDueDate As JS_DateEdit
    Friend WithEvents cldDisDate As JS_DateEdit
    Friend WithEvents LabelControl18 As JS_Label
    Friend WithEvents LabelControl17 As JS_Label
    Friend WithEvents LabelControl16 As JS_Label
    Friend WithEvents cldRefDate As JS_DateEdit
    Friend WithEvents LabelControl14 As JS_Label
    Friend WithEvents LabelControl12 As JS_Label
    Friend WithEvents LabelControl11 As JS_Label
    Friend WithEvents txtInvNo As JS_TextBox
    Friend WithEvents LabelControl8 As JS_Label
    Friend WithEvents cmbDebtAcctID As JS_Combo
    Friend WithEvents LabelControl7 As JS_Label
    Friend WithEvents nudOrglRate As JS_CalcEdit
    Friend WithEvents cmbOrglID As JS_Combo
    Friend WithEvents LabelControl6 As JS_Label
    Friend WithEvents LabelControl5 As JS_Label
    Friend WithEvents cmbiData As JS_Combo
    Friend WithEvents cldDebtDate As JS_DateEdit
    Friend WithEvents lbliData As JS_Label
    Friend WithEvents LabelControl3 As JS_Label
    Friend WithEvents txtInvRemark As JS_TextBox
    Friend WithEvents LabelControl2 As JS_Label
    Friend WithEvents cmbBranchID As JS_Combo
    Friend WithEvents txtInvSeri As JS_TextBox
    Friend WithEvents LabelControl1 As JS_Label
    Friend WithEvents dgcList As JS_GridControl
    Friend WithEvents dgvList As JS_GridView
    Friend WithEvents slkProjID As JS_Search
    Friend WithEvents dgvProjID As JS_GridView
    Friend WithEvents JS_Label1 As JS_Label
    Friend WithEvents btnDMI As JS_Button
    Friend WithEvents slkCreditID As JS_Search
    Friend WithEvents dgvCreditID As JS_GridView
    Friend WithEvents JS_Label2 As JS_Label
    Friend WithEvents txtInvForm As JS_TextBox
End Class
