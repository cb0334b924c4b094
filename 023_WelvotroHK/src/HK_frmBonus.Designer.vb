<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class HK_frmBonus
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
        Me.DockManager1 = New DevExpress.XtraBars.Docking.DockManager(Me.components)
        Me.DockPanel1 = New DevExpress.XtraBars.Docking.DockPanel()
        Me.DockPanel1_Container = New DevExpress.XtraBars.Docking.ControlContainer()
        Me.JS_FindBar1 = New Welvotro.Libs.JS_FindBar()
        Me.grbList = New Welvotro.Libs.JS_GroupControl()
        Me.tabList = New DevExpress.XtraTab.XtraTabControl()
        Me.JS_ActionBar1 = New Welvotro.Libs.JS_ActionBar()
        Me.pageList = New DevExpress.XtraTab.XtraTabPage()
        Me.pageDoc = New DevExpress.XtraTab.XtraTabPage()
        Me.dgcList = New Welvotro.Libs.JS_GridControl()
        Me.dgcDetail = New Welvotro.Libs.JS_GridControl()
        Me.JS_PanelControl1 = New Welvotro.Libs.JS_PanelControl()
        Me.txtMRowID = New Welvotro.Libs.JS_TextBox()
        Me.lbBranchID = New Welvotro.Libs.JS_Label()
        Me.cmbBranchID = New Welvotro.Libs.JS_Combo()
        Me.lbDepartID = New Welvotro.Libs.JS_Label()
        Me.cmbDepartID = New Welvotro.Libs.JS_Combo()
        Me.txtDepartName = New Welvotro.Libs.JS_TextBox()
        Me.lbPeriodic = New Welvotro.Libs.JS_Label()
        Me.cmbPeriodic = New Welvotro.Libs.JS_Combo()
        Me.lbPeriodID1 = New Welvotro.Libs.JS_Label()
        Me.cmbPeriodID1 = New Welvotro.Libs.JS_Combo()
        Me.lbPeriodID2 = New Welvotro.Libs.JS_Label()
        Me.cmbPeriodID2 = New Welvotro.Libs.JS_Combo()
        Me.chkIsAdv = New Welvotro.Libs.JS_CheckBox()
        Me.chkIsPIT = New Welvotro.Libs.JS_CheckBox()
        Me.chkIsOut = New Welvotro.Libs.JS_CheckBox()
        Me.lbMemo1 = New Welvotro.Libs.JS_Label()
        Me.txtMemo1 = New Welvotro.Libs.JS_TextBox()
        Me.lbMemo2 = New Welvotro.Libs.JS_Label()
        Me.txtMemo2 = New Welvotro.Libs.JS_TextBox()
        Me.btnGet = New Welvotro.Libs.JS_Button()
        Me.btnExcel = New Welvotro.Libs.JS_Button()
        Me.dgvList = New Welvotro.Libs.JS_GridView()
        Me.dgvDetail = New Welvotro.Libs.JS_GridView()
        CType(Me.DockManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DockManager1
        '
        Me.DockManager1.DockingOptions.ShowCloseButton = False
        Me.DockManager1.DockingOptions.ShowMaximizeButton = False
        Me.DockManager1.Form = Me
        Me.DockManager1.RootPanels.AddRange(New DevExpress.XtraBars.Docking.DockPanel() {Me.DockPanel1})
        '
        'DockPanel1
        '
        Me.DockPanel1.Controls.Add(Me.DockPanel1_Container)
        Me.DockPanel1.Dock = DevExpress.XtraBars.Docking.DockingStyle.Right
        Me.DockPanel1.Name = "DockPanel1"
        Me.DockPanel1.Options.AllowDockAsTabbedDocument = False
        Me.DockPanel1.Options.AllowDockFill = False
        Me.DockPanel1.Options.ShowCloseButton = False
        Me.DockPanel1.OriginalSize = New System.Drawing.Size(280, 200)
        Me.DockPanel1.Size = New System.Drawing.Size(280, 729)
        Me.DockPanel1.Text = "Công cụ Tìm kiếm"
        '
        'DockPanel1_Container
        '
        Me.DockPanel1_Container.AutoScroll = True
        Me.DockPanel1_Container.Controls.Add(Me.JS_FindBar1)
        Me.DockPanel1_Container.Name = "DockPanel1_Container"
        '
        'JS_FindBar1
        '
        Me.JS_FindBar1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.JS_FindBar1.IsCustomImp = False
        Me.JS_FindBar1.Name = "JS_FindBar1"
        Me.JS_FindBar1.SelectedVisible = False
        Me.JS_FindBar1.TabIndex = 0
        '
        'grbList
        '
        Me.grbList.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grbList.AppearanceCaption.Options.UseFont = True
        Me.grbList.CustomHeaderButtons.AddRange(New DevExpress.XtraEditors.ButtonPanel.IBaseButton() {New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton("Tình trạng", False, New DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions(), DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "Tình trạng chứng từ", -1, True, Nothing, True, False, True, CType("Status", Object), -1), New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton("Tasks and Logs", False, New DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions(), DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "Tasks and Logs", -1, True, Nothing, True, False, True, CType("Task", Object), -1)})
        Me.grbList.CustomHeaderButtonsLocation = DevExpress.Utils.GroupElementLocation.AfterText
        Me.grbList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grbList.IsCanEdit = False
        Me.grbList.Name = "grbList"
        Me.grbList.Text = "BẢNG THƯỞNG HOÀN THÀNH CÔNG VIỆC"
        Me.grbList.Value = CType(0, Byte)
        Me.grbList.Controls.Add(Me.tabList)
        Me.grbList.Controls.Add(Me.JS_ActionBar1)
        Me.grbList.TabIndex = 0
        '
        'tabList
        '
        Me.tabList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabList.Name = "tabList"
        Me.tabList.SelectedTabPage = Me.pageList
        Me.tabList.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.pageList, Me.pageDoc})
        Me.tabList.TabIndex = 0
        '
        'JS_ActionBar1
        '
        Me.JS_ActionBar1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_ActionBar1.Appearance.Options.UseFont = True
        Me.JS_ActionBar1.AddEnable = True
        Me.JS_ActionBar1.AddText = "Thêm"
        Me.JS_ActionBar1.AddVisible = True
        Me.JS_ActionBar1.CloseEnable = True
        Me.JS_ActionBar1.CloseText = "Đóng"
        Me.JS_ActionBar1.CloseVisible = True
        Me.JS_ActionBar1.DelEnable = True
        Me.JS_ActionBar1.DelText = "Xóa"
        Me.JS_ActionBar1.DelVisible = True
        Me.JS_ActionBar1.EditEnable = True
        Me.JS_ActionBar1.EditText = "Sửa"
        Me.JS_ActionBar1.EditVisible = True
        Me.JS_ActionBar1.PrintEnable = True
        Me.JS_ActionBar1.PrintText = "Xem/In"
        Me.JS_ActionBar1.PrintVisible = True
        Me.JS_ActionBar1.SaveEnable = True
        Me.JS_ActionBar1.SaveText = "Lưu"
        Me.JS_ActionBar1.SaveVisible = True
        Me.JS_ActionBar1.UndoEnable = True
        Me.JS_ActionBar1.UndoText = "Khôi phục"
        Me.JS_ActionBar1.UndoVisible = True
        Me.JS_ActionBar1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_ActionBar1.IsAllow = False
        Me.JS_ActionBar1.IsLockControl = True
        Me.JS_ActionBar1.IsShowAlert = True
        Me.JS_ActionBar1.Name = "JS_ActionBar1"
        Me.JS_ActionBar1.NaviEnable = True
        Me.JS_ActionBar1.NaviVisible = True
        Me.JS_ActionBar1.Size = New System.Drawing.Size(1066, 38)
        Me.JS_ActionBar1.TabIndex = 1
        '
        'pageList
        '
        Me.pageList.Name = "pageList"
        Me.pageList.Text = "Danh sách"
        Me.pageList.Controls.Add(Me.dgcList)
        '
        'pageDoc
        '
        Me.pageDoc.Name = "pageDoc"
        Me.pageDoc.Text = "Chứng từ"
        Me.pageDoc.Controls.Add(Me.dgcDetail)
        Me.pageDoc.Controls.Add(Me.JS_PanelControl1)
        '
        'dgcList
        '
        Me.dgcList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgcList.MainView = Me.dgvList
        Me.dgcList.Name = "dgcList"
        Me.dgcList.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvList})
        Me.dgcList.TabIndex = 0
        '
        'dgcDetail
        '
        Me.dgcDetail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgcDetail.MainView = Me.dgvDetail
        Me.dgcDetail.Name = "dgcDetail"
        Me.dgcDetail.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvDetail})
        Me.dgcDetail.TabIndex = 0
        '
        'JS_PanelControl1
        '
        Me.JS_PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_PanelControl1.IsCanEdit = False
        Me.JS_PanelControl1.Name = "JS_PanelControl1"
        Me.JS_PanelControl1.Size = New System.Drawing.Size(1062, 130)
        Me.JS_PanelControl1.Value = CType(0, Byte)
        Me.JS_PanelControl1.Controls.Add(Me.txtMRowID)
        Me.JS_PanelControl1.Controls.Add(Me.lbBranchID)
        Me.JS_PanelControl1.Controls.Add(Me.cmbBranchID)
        Me.JS_PanelControl1.Controls.Add(Me.lbDepartID)
        Me.JS_PanelControl1.Controls.Add(Me.cmbDepartID)
        Me.JS_PanelControl1.Controls.Add(Me.txtDepartName)
        Me.JS_PanelControl1.Controls.Add(Me.lbPeriodic)
        Me.JS_PanelControl1.Controls.Add(Me.cmbPeriodic)
        Me.JS_PanelControl1.Controls.Add(Me.lbPeriodID1)
        Me.JS_PanelControl1.Controls.Add(Me.cmbPeriodID1)
        Me.JS_PanelControl1.Controls.Add(Me.lbPeriodID2)
        Me.JS_PanelControl1.Controls.Add(Me.cmbPeriodID2)
        Me.JS_PanelControl1.Controls.Add(Me.chkIsAdv)
        Me.JS_PanelControl1.Controls.Add(Me.chkIsPIT)
        Me.JS_PanelControl1.Controls.Add(Me.chkIsOut)
        Me.JS_PanelControl1.Controls.Add(Me.lbMemo1)
        Me.JS_PanelControl1.Controls.Add(Me.txtMemo1)
        Me.JS_PanelControl1.Controls.Add(Me.lbMemo2)
        Me.JS_PanelControl1.Controls.Add(Me.txtMemo2)
        Me.JS_PanelControl1.Controls.Add(Me.btnGet)
        Me.JS_PanelControl1.Controls.Add(Me.btnExcel)
        Me.JS_PanelControl1.TabIndex = 1
        '
        'txtMRowID
        '
        Me.txtMRowID.EditValue = ""
        Me.txtMRowID.EnterMoveNextControl = True
        Me.txtMRowID.IsASCII = False
        Me.txtMRowID.IsCanEdit = False
        Me.txtMRowID.Location = New System.Drawing.Point(1000, 10)
        Me.txtMRowID.Name = "txtMRowID"
        Me.txtMRowID.Properties.ReadOnly = True
        Me.txtMRowID.TabStop = False
        Me.txtMRowID.Size = New System.Drawing.Size(0, 20)
        Me.txtMRowID.TabIndex = 0
        '
        'lbBranchID
        '
        Me.lbBranchID.Location = New System.Drawing.Point(15, 13)
        Me.lbBranchID.Name = "lbBranchID"
        Me.lbBranchID.Size = New System.Drawing.Size(80, 14)
        Me.lbBranchID.Text = "Đơn vị:"
        Me.lbBranchID.TabIndex = 1
        '
        'cmbBranchID
        '
        Me.cmbBranchID.ComboID = ""
        Me.cmbBranchID.DataSource = Nothing
        Me.cmbBranchID.EditValue = ""
        Me.cmbBranchID.EnterMoveNextControl = True
        Me.cmbBranchID.IsCanEdit = True
        Me.cmbBranchID.IsMenuHide = False
        Me.cmbBranchID.Location = New System.Drawing.Point(97, 10)
        Me.cmbBranchID.MenuID = ""
        Me.cmbBranchID.Name = "cmbBranchID"
        Me.cmbBranchID.Properties.AcceptEditorTextAsNewValue = DevExpress.Utils.DefaultBoolean.[False]
        Me.cmbBranchID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbBranchID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbBranchID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbBranchID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbBranchID.Properties.DropDownRows = 10
        Me.cmbBranchID.Properties.UseDropDownRowsAsMaxCount = True
        Me.cmbBranchID.Size = New System.Drawing.Size(100, 20)
        Me.cmbBranchID.TabIndex = 2
        '
        'lbDepartID
        '
        Me.lbDepartID.Location = New System.Drawing.Point(220, 13)
        Me.lbDepartID.Name = "lbDepartID"
        Me.lbDepartID.Size = New System.Drawing.Size(80, 14)
        Me.lbDepartID.Text = "Bộ phận:"
        Me.lbDepartID.TabIndex = 3
        '
        'cmbDepartID
        '
        Me.cmbDepartID.ComboID = ""
        Me.cmbDepartID.DataSource = Nothing
        Me.cmbDepartID.EditValue = ""
        Me.cmbDepartID.EnterMoveNextControl = True
        Me.cmbDepartID.IsCanEdit = True
        Me.cmbDepartID.IsMenuHide = False
        Me.cmbDepartID.Location = New System.Drawing.Point(290, 10)
        Me.cmbDepartID.MenuID = ""
        Me.cmbDepartID.Name = "cmbDepartID"
        Me.cmbDepartID.Properties.AcceptEditorTextAsNewValue = DevExpress.Utils.DefaultBoolean.[False]
        Me.cmbDepartID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbDepartID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbDepartID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbDepartID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbDepartID.Properties.DropDownRows = 10
        Me.cmbDepartID.Properties.UseDropDownRowsAsMaxCount = True
        Me.cmbDepartID.Size = New System.Drawing.Size(100, 20)
        Me.cmbDepartID.TabIndex = 4
        '
        'txtDepartName
        '
        Me.txtDepartName.EditValue = ""
        Me.txtDepartName.EnterMoveNextControl = True
        Me.txtDepartName.IsASCII = False
        Me.txtDepartName.IsCanEdit = False
        Me.txtDepartName.Location = New System.Drawing.Point(393, 10)
        Me.txtDepartName.Name = "txtDepartName"
        Me.txtDepartName.Properties.ReadOnly = True
        Me.txtDepartName.TabStop = False
        Me.txtDepartName.Size = New System.Drawing.Size(250, 20)
        Me.txtDepartName.TabIndex = 5
        '
        'lbPeriodic
        '
        Me.lbPeriodic.Location = New System.Drawing.Point(15, 36)
        Me.lbPeriodic.Name = "lbPeriodic"
        Me.lbPeriodic.Size = New System.Drawing.Size(80, 14)
        Me.lbPeriodic.Text = "Chu kỳ:"
        Me.lbPeriodic.TabIndex = 6
        '
        'cmbPeriodic
        '
        Me.cmbPeriodic.ComboID = ""
        Me.cmbPeriodic.DataSource = Nothing
        Me.cmbPeriodic.EditValue = ""
        Me.cmbPeriodic.EnterMoveNextControl = True
        Me.cmbPeriodic.IsCanEdit = True
        Me.cmbPeriodic.IsMenuHide = False
        Me.cmbPeriodic.Location = New System.Drawing.Point(97, 33)
        Me.cmbPeriodic.MenuID = ""
        Me.cmbPeriodic.Name = "cmbPeriodic"
        Me.cmbPeriodic.Properties.AcceptEditorTextAsNewValue = DevExpress.Utils.DefaultBoolean.[False]
        Me.cmbPeriodic.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbPeriodic.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbPeriodic.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbPeriodic.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbPeriodic.Properties.DropDownRows = 10
        Me.cmbPeriodic.Properties.UseDropDownRowsAsMaxCount = True
        Me.cmbPeriodic.Size = New System.Drawing.Size(100, 20)
        Me.cmbPeriodic.TabIndex = 7
        '
        'lbPeriodID1
        '
        Me.lbPeriodID1.Location = New System.Drawing.Point(220, 36)
        Me.lbPeriodID1.Name = "lbPeriodID1"
        Me.lbPeriodID1.Size = New System.Drawing.Size(80, 14)
        Me.lbPeriodID1.Text = "Từ kỳ:"
        Me.lbPeriodID1.TabIndex = 8
        '
        'cmbPeriodID1
        '
        Me.cmbPeriodID1.ComboID = ""
        Me.cmbPeriodID1.DataSource = Nothing
        Me.cmbPeriodID1.EditValue = ""
        Me.cmbPeriodID1.EnterMoveNextControl = True
        Me.cmbPeriodID1.IsCanEdit = True
        Me.cmbPeriodID1.IsMenuHide = False
        Me.cmbPeriodID1.Location = New System.Drawing.Point(290, 33)
        Me.cmbPeriodID1.MenuID = ""
        Me.cmbPeriodID1.Name = "cmbPeriodID1"
        Me.cmbPeriodID1.Properties.AcceptEditorTextAsNewValue = DevExpress.Utils.DefaultBoolean.[False]
        Me.cmbPeriodID1.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbPeriodID1.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbPeriodID1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbPeriodID1.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbPeriodID1.Properties.DropDownRows = 10
        Me.cmbPeriodID1.Properties.UseDropDownRowsAsMaxCount = True
        Me.cmbPeriodID1.Size = New System.Drawing.Size(100, 20)
        Me.cmbPeriodID1.TabIndex = 9
        '
        'lbPeriodID2
        '
        Me.lbPeriodID2.Location = New System.Drawing.Point(410, 36)
        Me.lbPeriodID2.Name = "lbPeriodID2"
        Me.lbPeriodID2.Size = New System.Drawing.Size(80, 14)
        Me.lbPeriodID2.Text = "Đến kỳ:"
        Me.lbPeriodID2.TabIndex = 10
        '
        'cmbPeriodID2
        '
        Me.cmbPeriodID2.ComboID = ""
        Me.cmbPeriodID2.DataSource = Nothing
        Me.cmbPeriodID2.EditValue = ""
        Me.cmbPeriodID2.EnterMoveNextControl = True
        Me.cmbPeriodID2.IsCanEdit = True
        Me.cmbPeriodID2.IsMenuHide = False
        Me.cmbPeriodID2.Location = New System.Drawing.Point(470, 33)
        Me.cmbPeriodID2.MenuID = ""
        Me.cmbPeriodID2.Name = "cmbPeriodID2"
        Me.cmbPeriodID2.Properties.AcceptEditorTextAsNewValue = DevExpress.Utils.DefaultBoolean.[False]
        Me.cmbPeriodID2.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbPeriodID2.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbPeriodID2.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbPeriodID2.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbPeriodID2.Properties.DropDownRows = 10
        Me.cmbPeriodID2.Properties.UseDropDownRowsAsMaxCount = True
        Me.cmbPeriodID2.Size = New System.Drawing.Size(100, 20)
        Me.cmbPeriodID2.TabIndex = 11
        '
        'chkIsAdv
        '
        Me.chkIsAdv.EnterMoveNextControl = True
        Me.chkIsAdv.IsCanEdit = True
        Me.chkIsAdv.Location = New System.Drawing.Point(95, 56)
        Me.chkIsAdv.Name = "chkIsAdv"
        Me.chkIsAdv.Properties.AutoHeight = False
        Me.chkIsAdv.Properties.AutoWidth = True
        Me.chkIsAdv.Properties.Caption = "Tạm ứng"
        Me.chkIsAdv.Size = New System.Drawing.Size(120, 22)
        Me.chkIsAdv.Value = 0
        Me.chkIsAdv.TabIndex = 12
        '
        'chkIsPIT
        '
        Me.chkIsPIT.EnterMoveNextControl = True
        Me.chkIsPIT.IsCanEdit = True
        Me.chkIsPIT.Location = New System.Drawing.Point(220, 56)
        Me.chkIsPIT.Name = "chkIsPIT"
        Me.chkIsPIT.Properties.AutoHeight = False
        Me.chkIsPIT.Properties.AutoWidth = True
        Me.chkIsPIT.Properties.Caption = "Thu nhập chịu thuế"
        Me.chkIsPIT.Size = New System.Drawing.Size(120, 22)
        Me.chkIsPIT.Value = 0
        Me.chkIsPIT.TabIndex = 13
        '
        'chkIsOut
        '
        Me.chkIsOut.EnterMoveNextControl = True
        Me.chkIsOut.IsCanEdit = True
        Me.chkIsOut.Location = New System.Drawing.Point(400, 56)
        Me.chkIsOut.Name = "chkIsOut"
        Me.chkIsOut.Properties.AutoHeight = False
        Me.chkIsOut.Properties.AutoWidth = True
        Me.chkIsOut.Properties.Caption = "Thu nhập ngoài bảng lương"
        Me.chkIsOut.Size = New System.Drawing.Size(120, 22)
        Me.chkIsOut.Value = 0
        Me.chkIsOut.TabIndex = 14
        '
        'lbMemo1
        '
        Me.lbMemo1.Location = New System.Drawing.Point(15, 82)
        Me.lbMemo1.Name = "lbMemo1"
        Me.lbMemo1.Size = New System.Drawing.Size(80, 14)
        Me.lbMemo1.Text = "Diễn giải:"
        Me.lbMemo1.TabIndex = 15
        '
        'txtMemo1
        '
        Me.txtMemo1.EditValue = ""
        Me.txtMemo1.EnterMoveNextControl = True
        Me.txtMemo1.IsASCII = False
        Me.txtMemo1.IsCanEdit = True
        Me.txtMemo1.Location = New System.Drawing.Point(97, 79)
        Me.txtMemo1.Name = "txtMemo1"
        Me.txtMemo1.Properties.MaxLength = 250
        Me.txtMemo1.Size = New System.Drawing.Size(546, 20)
        Me.txtMemo1.TabIndex = 16
        '
        'lbMemo2
        '
        Me.lbMemo2.Location = New System.Drawing.Point(15, 105)
        Me.lbMemo2.Name = "lbMemo2"
        Me.lbMemo2.Size = New System.Drawing.Size(80, 14)
        Me.lbMemo2.Text = "Ghi chú:"
        Me.lbMemo2.TabIndex = 17
        '
        'txtMemo2
        '
        Me.txtMemo2.EditValue = ""
        Me.txtMemo2.EnterMoveNextControl = True
        Me.txtMemo2.IsASCII = False
        Me.txtMemo2.IsCanEdit = True
        Me.txtMemo2.Location = New System.Drawing.Point(97, 102)
        Me.txtMemo2.Name = "txtMemo2"
        Me.txtMemo2.Properties.MaxLength = 250
        Me.txtMemo2.Size = New System.Drawing.Size(546, 20)
        Me.txtMemo2.TabIndex = 18
        '
        'btnGet
        '
        Me.btnGet.IsCanEdit = False
        Me.btnGet.Location = New System.Drawing.Point(680, 10)
        Me.btnGet.MenuStrip = Nothing
        Me.btnGet.Name = "btnGet"
        Me.btnGet.Size = New System.Drawing.Size(120, 20)
        Me.btnGet.TabStop = False
        Me.btnGet.Text = "Lấy nhân viên"
        Me.btnGet.TabIndex = 19
        '
        'btnExcel
        '
        Me.btnExcel.IsCanEdit = False
        Me.btnExcel.Location = New System.Drawing.Point(680, 33)
        Me.btnExcel.MenuStrip = Nothing
        Me.btnExcel.Name = "btnExcel"
        Me.btnExcel.Size = New System.Drawing.Size(120, 20)
        Me.btnExcel.TabStop = False
        Me.btnExcel.Text = "Từ Excel"
        Me.btnExcel.TabIndex = 20
        '
        'dgvList
        '
        Me.dgvList.CheckSelection = Nothing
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
        'dgvDetail
        '
        Me.dgvDetail.CheckSelection = Nothing
        Me.dgvDetail.GridControl = Me.dgcDetail
        Me.dgvDetail.GridID = Nothing
        Me.dgvDetail.IsCopyRight = False
        Me.dgvDetail.IsCustomSelection = False
        Me.dgvDetail.IsEnterFocus = False
        Me.dgvDetail.IsRowHeader = True
        Me.dgvDetail.MenuID = ""
        Me.dgvDetail.MouseMoving = False
        Me.dgvDetail.Name = "dgvDetail"
        Me.dgvDetail.SetFocusCol = 0
        '
        'HK_frmBonus
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1350, 729)
        Me.Controls.Add(Me.grbList)
        Me.Controls.Add(Me.DockPanel1)
        Me.Name = "HK_frmBonus"
        Me.Text = "Bảng thưởng HTCV"
        CType(Me.DockManager1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DockManager1 As DevExpress.XtraBars.Docking.DockManager
    Friend WithEvents DockPanel1 As DevExpress.XtraBars.Docking.DockPanel
    Friend WithEvents DockPanel1_Container As DevExpress.XtraBars.Docking.ControlContainer
    Friend WithEvents JS_FindBar1 As Welvotro.Libs.JS_FindBar
    Friend WithEvents grbList As Welvotro.Libs.JS_GroupControl
    Friend WithEvents tabList As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents JS_ActionBar1 As Welvotro.Libs.JS_ActionBar
    Friend WithEvents pageList As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents pageDoc As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents dgcList As Welvotro.Libs.JS_GridControl
    Friend WithEvents dgcDetail As Welvotro.Libs.JS_GridControl
    Friend WithEvents JS_PanelControl1 As Welvotro.Libs.JS_PanelControl
    Friend WithEvents txtMRowID As Welvotro.Libs.JS_TextBox
    Friend WithEvents lbBranchID As Welvotro.Libs.JS_Label
    Friend WithEvents cmbBranchID As Welvotro.Libs.JS_Combo
    Friend WithEvents lbDepartID As Welvotro.Libs.JS_Label
    Friend WithEvents cmbDepartID As Welvotro.Libs.JS_Combo
    Friend WithEvents txtDepartName As Welvotro.Libs.JS_TextBox
    Friend WithEvents lbPeriodic As Welvotro.Libs.JS_Label
    Friend WithEvents cmbPeriodic As Welvotro.Libs.JS_Combo
    Friend WithEvents lbPeriodID1 As Welvotro.Libs.JS_Label
    Friend WithEvents cmbPeriodID1 As Welvotro.Libs.JS_Combo
    Friend WithEvents lbPeriodID2 As Welvotro.Libs.JS_Label
    Friend WithEvents cmbPeriodID2 As Welvotro.Libs.JS_Combo
    Friend WithEvents chkIsAdv As Welvotro.Libs.JS_CheckBox
    Friend WithEvents chkIsPIT As Welvotro.Libs.JS_CheckBox
    Friend WithEvents chkIsOut As Welvotro.Libs.JS_CheckBox
    Friend WithEvents lbMemo1 As Welvotro.Libs.JS_Label
    Friend WithEvents txtMemo1 As Welvotro.Libs.JS_TextBox
    Friend WithEvents lbMemo2 As Welvotro.Libs.JS_Label
    Friend WithEvents txtMemo2 As Welvotro.Libs.JS_TextBox
    Friend WithEvents btnGet As Welvotro.Libs.JS_Button
    Friend WithEvents btnExcel As Welvotro.Libs.JS_Button
    Friend WithEvents dgvList As Welvotro.Libs.JS_GridView
    Friend WithEvents dgvDetail As Welvotro.Libs.JS_GridView
End Class
