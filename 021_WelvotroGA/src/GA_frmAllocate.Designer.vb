<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class GA_frmAllocate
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
        Dim GroupBoxButtonImageOptions1 As DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions = New DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(GA_frmAllocate))
        Me.DockManager1 = New DevExpress.XtraBars.Docking.DockManager(Me.components)
        Me.DockPanel1 = New DevExpress.XtraBars.Docking.DockPanel()
        Me.DockPanel1_Container = New DevExpress.XtraBars.Docking.ControlContainer()
        Me.JS_FindBar1 = New Welvotro.Libs.JS_FindBar()
        Me.grbList = New Welvotro.Libs.JS_GroupControl()
        Me.tabList = New DevExpress.XtraTab.XtraTabControl()
        Me.pageList = New DevExpress.XtraTab.XtraTabPage()
        Me.dgcList = New Welvotro.Libs.JS_GridControl()
        Me.dgvList = New Welvotro.Libs.JS_GridView()
        Me.pageEntry = New DevExpress.XtraTab.XtraTabPage()
        Me.tabDetail = New DevExpress.XtraTab.XtraTabControl()
        Me.pageAcct2 = New DevExpress.XtraTab.XtraTabPage()
        Me.dgcDetail = New Welvotro.Libs.JS_GridControl()
        Me.dgvDetail = New Welvotro.Libs.JS_GridView()
        Me.tabEntry = New DevExpress.XtraTab.XtraTabControl()
        Me.pageAcct1 = New DevExpress.XtraTab.XtraTabPage()
        Me.txtMRowID = New Welvotro.Libs.JS_TextBox()
        Me.cmbCostID = New Welvotro.Libs.JS_Combo()
        Me.JS_Label5 = New Welvotro.Libs.JS_Label()
        Me.cmbJobID = New Welvotro.Libs.JS_Combo()
        Me.JS_Label4 = New Welvotro.Libs.JS_Label()
        Me.cmbProjID = New Welvotro.Libs.JS_Combo()
        Me.JS_Label3 = New Welvotro.Libs.JS_Label()
        Me.cmbAcctID = New Welvotro.Libs.JS_Combo()
        Me.JS_Label2 = New Welvotro.Libs.JS_Label()
        Me.cmbValueID = New Welvotro.Libs.JS_Combo()
        Me.txtValueText = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label1 = New Welvotro.Libs.JS_Label()
        Me.chkIsLocked = New Welvotro.Libs.JS_CheckBox()
        Me.txtMemo1 = New Welvotro.Libs.JS_TextBox()
        Me.txtMemo2 = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl2 = New Welvotro.Libs.JS_Label()
        Me.chkIsBranch = New Welvotro.Libs.JS_CheckBox()
        Me.cmbiData = New Welvotro.Libs.JS_Combo()
        Me.txtiDataText = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl6 = New Welvotro.Libs.JS_Label()
        Me.cmbBranchID = New Welvotro.Libs.JS_Combo()
        Me.JS_ActionBar1 = New Welvotro.Libs.JS_ActionBar()
        CType(Me.DockManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DockPanel1.SuspendLayout()
        Me.DockPanel1_Container.SuspendLayout()
        CType(Me.grbList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grbList.SuspendLayout()
        CType(Me.tabList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabList.SuspendLayout()
        Me.pageList.SuspendLayout()
        CType(Me.dgcList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageEntry.SuspendLayout()
        CType(Me.tabDetail, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabDetail.SuspendLayout()
        Me.pageAcct2.SuspendLayout()
        CType(Me.dgcDetail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvDetail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tabEntry, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabEntry.SuspendLayout()
        Me.pageAcct1.SuspendLayout()
        CType(Me.txtMRowID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbCostID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbJobID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbProjID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbAcctID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbValueID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtValueText.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsLocked.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMemo1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMemo2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsBranch.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbiData.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtiDataText.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbBranchID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.grbList.Controls.Add(Me.tabList)
        Me.grbList.Controls.Add(Me.JS_ActionBar1)
        GroupBoxButtonImageOptions1.Image = My.Resources.Resources.up2_16x16
        Me.grbList.CustomHeaderButtons.AddRange(New DevExpress.XtraEditors.ButtonPanel.IBaseButton() {New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton("Tasks and Logs", False, GroupBoxButtonImageOptions1, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "Tasks and Logs", -1, True, Nothing, True, False, True, "Task", -1)})
        Me.grbList.CustomHeaderButtonsLocation = DevExpress.Utils.GroupElementLocation.AfterText
        Me.grbList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grbList.IsCanEdit = False
        Me.grbList.Location = New System.Drawing.Point(0, 0)
        Me.grbList.Name = "grbList"
        Me.grbList.Size = New System.Drawing.Size(1070, 729)
        Me.grbList.TabIndex = 0
        Me.grbList.Text = "THIẾT LẬP PHÂN BỔ"
        Me.grbList.Text1 = Nothing
        Me.grbList.Text2 = Nothing
        Me.grbList.Value = CType(0, Byte)
        '
        'tabList
        '
        Me.tabList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabList.Location = New System.Drawing.Point(2, 30)
        Me.tabList.Name = "tabList"
        Me.tabList.SelectedTabPage = Me.pageList
        Me.tabList.Size = New System.Drawing.Size(1066, 659)
        Me.tabList.TabIndex = 1
        Me.tabList.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.pageList, Me.pageEntry})
        '
        'pageList
        '
        Me.pageList.Controls.Add(Me.dgcList)
        Me.pageList.Name = "pageList"
        Me.pageList.Size = New System.Drawing.Size(1060, 630)
        Me.pageList.Text = "Danh sách"
        '
        'dgcList
        '
        Me.dgcList.Location = New System.Drawing.Point(206, 98)
        Me.dgcList.MainView = Me.dgvList
        Me.dgcList.Name = "dgcList"
        Me.dgcList.Size = New System.Drawing.Size(400, 200)
        Me.dgcList.TabIndex = 0
        Me.dgcList.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvList})
        '
        'dgvList
        '
        Me.dgvList.CheckSelection = Nothing
        Me.dgvList.ColumnCheck = CType(resources.GetObject("dgvList.ColumnCheck"), System.Collections.ObjectModel.Collection(Of String))
        Me.dgvList.GridControl = Me.dgcList
        Me.dgvList.GridID = ""
        Me.dgvList.IsCopyRight = False
        Me.dgvList.IsCustomSelection = False
        Me.dgvList.IsEnterFocus = False
        Me.dgvList.IsRowHeader = True
        Me.dgvList.MenuID = ""
        Me.dgvList.MouseMoving = False
        Me.dgvList.Name = "dgvList"
        Me.dgvList.SetFocusCol = 0
        '
        'pageEntry
        '
        Me.pageEntry.Controls.Add(Me.tabDetail)
        Me.pageEntry.Controls.Add(Me.tabEntry)
        Me.pageEntry.Name = "pageEntry"
        Me.pageEntry.Size = New System.Drawing.Size(1060, 630)
        Me.pageEntry.Text = "Chứng từ"
        '
        'tabDetail
        '
        Me.tabDetail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabDetail.Location = New System.Drawing.Point(0, 139)
        Me.tabDetail.Name = "tabDetail"
        Me.tabDetail.SelectedTabPage = Me.pageAcct2
        Me.tabDetail.Size = New System.Drawing.Size(1060, 491)
        Me.tabDetail.TabIndex = 1
        Me.tabDetail.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.pageAcct2})
        '
        'pageAcct2
        '
        Me.pageAcct2.Controls.Add(Me.dgcDetail)
        Me.pageAcct2.Name = "pageAcct2"
        Me.pageAcct2.Size = New System.Drawing.Size(1054, 462)
        Me.pageAcct2.Text = "Tài khoản nhận phân bổ"
        '
        'dgcDetail
        '
        Me.dgcDetail.Location = New System.Drawing.Point(327, 131)
        Me.dgcDetail.MainView = Me.dgvDetail
        Me.dgcDetail.Name = "dgcDetail"
        Me.dgcDetail.Size = New System.Drawing.Size(400, 200)
        Me.dgcDetail.TabIndex = 1
        Me.dgcDetail.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvDetail})
        '
        'dgvDetail
        '
        Me.dgvDetail.CheckSelection = Nothing
        Me.dgvDetail.ColumnCheck = CType(resources.GetObject("dgvDetail.ColumnCheck"), System.Collections.ObjectModel.Collection(Of String))
        Me.dgvDetail.GridControl = Me.dgcDetail
        Me.dgvDetail.GridID = ""
        Me.dgvDetail.IsCopyRight = False
        Me.dgvDetail.IsCustomSelection = False
        Me.dgvDetail.IsEnterFocus = False
        Me.dgvDetail.IsRowHeader = True
        Me.dgvDetail.MenuID = ""
        Me.dgvDetail.MouseMoving = False
        Me.dgvDetail.Name = "dgvDetail"
        Me.dgvDetail.SetFocusCol = 0
        '
        'tabEntry
        '
        Me.tabEntry.Dock = System.Windows.Forms.DockStyle.Top
        Me.tabEntry.Location = New System.Drawing.Point(0, 0)
        Me.tabEntry.Name = "tabEntry"
        Me.tabEntry.SelectedTabPage = Me.pageAcct1
        Me.tabEntry.Size = New System.Drawing.Size(1060, 139)
        Me.tabEntry.TabIndex = 0
        Me.tabEntry.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.pageAcct1})
        '
        'pageAcct1
        '
        Me.pageAcct1.Controls.Add(Me.txtMRowID)
        Me.pageAcct1.Controls.Add(Me.cmbCostID)
        Me.pageAcct1.Controls.Add(Me.JS_Label5)
        Me.pageAcct1.Controls.Add(Me.cmbJobID)
        Me.pageAcct1.Controls.Add(Me.JS_Label4)
        Me.pageAcct1.Controls.Add(Me.cmbProjID)
        Me.pageAcct1.Controls.Add(Me.JS_Label3)
        Me.pageAcct1.Controls.Add(Me.cmbAcctID)
        Me.pageAcct1.Controls.Add(Me.JS_Label2)
        Me.pageAcct1.Controls.Add(Me.cmbValueID)
        Me.pageAcct1.Controls.Add(Me.txtValueText)
        Me.pageAcct1.Controls.Add(Me.JS_Label1)
        Me.pageAcct1.Controls.Add(Me.chkIsLocked)
        Me.pageAcct1.Controls.Add(Me.txtMemo1)
        Me.pageAcct1.Controls.Add(Me.txtMemo2)
        Me.pageAcct1.Controls.Add(Me.LabelControl2)
        Me.pageAcct1.Controls.Add(Me.chkIsBranch)
        Me.pageAcct1.Controls.Add(Me.cmbiData)
        Me.pageAcct1.Controls.Add(Me.txtiDataText)
        Me.pageAcct1.Controls.Add(Me.LabelControl6)
        Me.pageAcct1.Controls.Add(Me.cmbBranchID)
        Me.pageAcct1.Name = "pageAcct1"
        Me.pageAcct1.Size = New System.Drawing.Size(1054, 110)
        Me.pageAcct1.Text = "Tài khoản cần phân bổ"
        '
        'txtMRowID
        '
        Me.txtMRowID.EditValue = ""
        Me.txtMRowID.Enabled = False
        Me.txtMRowID.EnterMoveNextControl = True
        Me.txtMRowID.IsASCII = False
        Me.txtMRowID.IsCanEdit = False
        Me.txtMRowID.Location = New System.Drawing.Point(713, 10)
        Me.txtMRowID.Name = "txtMRowID"
        Me.txtMRowID.Properties.MaxLength = 200
        Me.txtMRowID.Size = New System.Drawing.Size(120, 20)
        Me.txtMRowID.TabIndex = 20
        '
        'cmbCostID
        '
        Me.cmbCostID.ComboID = Nothing
        Me.cmbCostID.DataSource = Nothing
        Me.cmbCostID.EditValue = ""
        Me.cmbCostID.Enabled = False
        Me.cmbCostID.EnterMoveNextControl = True
        Me.cmbCostID.IsCanEdit = True
        Me.cmbCostID.IsMenuHide = False
        Me.cmbCostID.Location = New System.Drawing.Point(561, 79)
        Me.cmbCostID.MenuID = ""
        Me.cmbCostID.Name = "cmbCostID"
        Me.cmbCostID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[False]
        Me.cmbCostID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Close)})
        Me.cmbCostID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbCostID.Properties.NullText = ""
        Me.cmbCostID.Size = New System.Drawing.Size(100, 20)
        Me.cmbCostID.TabIndex = 19
        Me.cmbCostID.ToolTip = "Bỏ trống, là lấy tất cả Mục phí (nếu có)"
        '
        'JS_Label5
        '
        Me.JS_Label5.Location = New System.Drawing.Point(498, 82)
        Me.JS_Label5.Name = "JS_Label5"
        Me.JS_Label5.Size = New System.Drawing.Size(46, 14)
        Me.JS_Label5.TabIndex = 18
        Me.JS_Label5.Text = "Mục phí:"
        Me.JS_Label5.Text1 = Nothing
        Me.JS_Label5.Text2 = Nothing
        '
        'cmbJobID
        '
        Me.cmbJobID.ComboID = Nothing
        Me.cmbJobID.DataSource = Nothing
        Me.cmbJobID.EditValue = ""
        Me.cmbJobID.Enabled = False
        Me.cmbJobID.EnterMoveNextControl = True
        Me.cmbJobID.IsCanEdit = True
        Me.cmbJobID.IsMenuHide = False
        Me.cmbJobID.Location = New System.Drawing.Point(561, 56)
        Me.cmbJobID.MenuID = ""
        Me.cmbJobID.Name = "cmbJobID"
        Me.cmbJobID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[False]
        Me.cmbJobID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Close)})
        Me.cmbJobID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbJobID.Properties.NullText = ""
        Me.cmbJobID.Size = New System.Drawing.Size(100, 20)
        Me.cmbJobID.TabIndex = 17
        Me.cmbJobID.ToolTip = "Bỏ trống, là lấy tất cả TTCP (nếu có)"
        '
        'JS_Label4
        '
        Me.JS_Label4.Location = New System.Drawing.Point(498, 59)
        Me.JS_Label4.Name = "JS_Label4"
        Me.JS_Label4.Size = New System.Drawing.Size(34, 14)
        Me.JS_Label4.TabIndex = 16
        Me.JS_Label4.Text = "TTCP:"
        Me.JS_Label4.Text1 = Nothing
        Me.JS_Label4.Text2 = Nothing
        '
        'cmbProjID
        '
        Me.cmbProjID.ComboID = Nothing
        Me.cmbProjID.DataSource = Nothing
        Me.cmbProjID.EditValue = ""
        Me.cmbProjID.Enabled = False
        Me.cmbProjID.EnterMoveNextControl = True
        Me.cmbProjID.IsCanEdit = True
        Me.cmbProjID.IsMenuHide = False
        Me.cmbProjID.Location = New System.Drawing.Point(561, 33)
        Me.cmbProjID.MenuID = ""
        Me.cmbProjID.Name = "cmbProjID"
        Me.cmbProjID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[False]
        Me.cmbProjID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Close)})
        Me.cmbProjID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbProjID.Properties.NullText = ""
        Me.cmbProjID.Size = New System.Drawing.Size(100, 20)
        Me.cmbProjID.TabIndex = 15
        Me.cmbProjID.ToolTip = "Bỏ trống, là lấy tất cả Dự án (nếu có)"
        '
        'JS_Label3
        '
        Me.JS_Label3.Location = New System.Drawing.Point(498, 36)
        Me.JS_Label3.Name = "JS_Label3"
        Me.JS_Label3.Size = New System.Drawing.Size(37, 14)
        Me.JS_Label3.TabIndex = 14
        Me.JS_Label3.Text = "Dự án:"
        Me.JS_Label3.Text1 = Nothing
        Me.JS_Label3.Text2 = Nothing
        '
        'cmbAcctID
        '
        Me.cmbAcctID.ComboID = Nothing
        Me.cmbAcctID.DataSource = Nothing
        Me.cmbAcctID.EditValue = ""
        Me.cmbAcctID.Enabled = False
        Me.cmbAcctID.EnterMoveNextControl = True
        Me.cmbAcctID.IsCanEdit = True
        Me.cmbAcctID.IsMenuHide = False
        Me.cmbAcctID.Location = New System.Drawing.Point(561, 10)
        Me.cmbAcctID.MenuID = ""
        Me.cmbAcctID.Name = "cmbAcctID"
        Me.cmbAcctID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[False]
        Me.cmbAcctID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Close)})
        Me.cmbAcctID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbAcctID.Properties.NullText = ""
        Me.cmbAcctID.Size = New System.Drawing.Size(100, 20)
        Me.cmbAcctID.TabIndex = 13
        '
        'JS_Label2
        '
        Me.JS_Label2.Location = New System.Drawing.Point(498, 13)
        Me.JS_Label2.Name = "JS_Label2"
        Me.JS_Label2.Size = New System.Drawing.Size(57, 14)
        Me.JS_Label2.TabIndex = 12
        Me.JS_Label2.Text = "Tài khoản:"
        Me.JS_Label2.Text1 = Nothing
        Me.JS_Label2.Text2 = Nothing
        '
        'cmbValueID
        '
        Me.cmbValueID.ComboID = Nothing
        Me.cmbValueID.DataSource = Nothing
        Me.cmbValueID.EditValue = ""
        Me.cmbValueID.Enabled = False
        Me.cmbValueID.EnterMoveNextControl = True
        Me.cmbValueID.IsCanEdit = True
        Me.cmbValueID.IsMenuHide = False
        Me.cmbValueID.Location = New System.Drawing.Point(179, 33)
        Me.cmbValueID.MenuID = ""
        Me.cmbValueID.Name = "cmbValueID"
        Me.cmbValueID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[False]
        Me.cmbValueID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Close)})
        Me.cmbValueID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbValueID.Properties.NullText = ""
        Me.cmbValueID.Size = New System.Drawing.Size(65, 20)
        Me.cmbValueID.TabIndex = 7
        '
        'txtValueText
        '
        Me.txtValueText.EditValue = ""
        Me.txtValueText.Enabled = False
        Me.txtValueText.EnterMoveNextControl = True
        Me.txtValueText.IsASCII = False
        Me.txtValueText.IsCanEdit = False
        Me.txtValueText.Location = New System.Drawing.Point(250, 33)
        Me.txtValueText.Name = "txtValueText"
        Me.txtValueText.Properties.MaxLength = 200
        Me.txtValueText.Size = New System.Drawing.Size(231, 20)
        Me.txtValueText.TabIndex = 8
        '
        'JS_Label1
        '
        Me.JS_Label1.Location = New System.Drawing.Point(20, 36)
        Me.JS_Label1.Name = "JS_Label1"
        Me.JS_Label1.Size = New System.Drawing.Size(133, 14)
        Me.JS_Label1.TabIndex = 6
        Me.JS_Label1.Text = "Kiểu giá trị cần phân bổ:"
        Me.JS_Label1.Text1 = Nothing
        Me.JS_Label1.Text2 = Nothing
        '
        'chkIsLocked
        '
        Me.chkIsLocked.EnterMoveNextControl = True
        Me.chkIsLocked.IsCanEdit = True
        Me.chkIsLocked.Location = New System.Drawing.Point(432, 10)
        Me.chkIsLocked.Name = "chkIsLocked"
        Me.chkIsLocked.Properties.AutoHeight = False
        Me.chkIsLocked.Properties.AutoWidth = True
        Me.chkIsLocked.Properties.Caption = "Khóa"
        Me.chkIsLocked.Size = New System.Drawing.Size(49, 20)
        Me.chkIsLocked.TabIndex = 5
        Me.chkIsLocked.Text1 = Nothing
        Me.chkIsLocked.Text2 = Nothing
        Me.chkIsLocked.ToolTip = "Khóa = Ngưng sử dụng"
        Me.chkIsLocked.Value = 0
        '
        'txtMemo1
        '
        Me.txtMemo1.EditValue = ""
        Me.txtMemo1.EnterMoveNextControl = True
        Me.txtMemo1.IsASCII = False
        Me.txtMemo1.IsCanEdit = True
        Me.txtMemo1.Location = New System.Drawing.Point(83, 56)
        Me.txtMemo1.Name = "txtMemo1"
        Me.txtMemo1.Properties.MaxLength = 250
        Me.txtMemo1.Size = New System.Drawing.Size(398, 20)
        Me.txtMemo1.TabIndex = 10
        '
        'txtMemo2
        '
        Me.txtMemo2.EditValue = ""
        Me.txtMemo2.EnterMoveNextControl = True
        Me.txtMemo2.IsASCII = False
        Me.txtMemo2.IsCanEdit = True
        Me.txtMemo2.Location = New System.Drawing.Point(83, 79)
        Me.txtMemo2.Name = "txtMemo2"
        Me.txtMemo2.Properties.MaxLength = 250
        Me.txtMemo2.Size = New System.Drawing.Size(398, 20)
        Me.txtMemo2.TabIndex = 11
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(20, 60)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(49, 14)
        Me.LabelControl2.TabIndex = 9
        Me.LabelControl2.Text = "Diễn giải:"
        Me.LabelControl2.Text1 = Nothing
        Me.LabelControl2.Text2 = Nothing
        '
        'chkIsBranch
        '
        Me.chkIsBranch.EnterMoveNextControl = True
        Me.chkIsBranch.IsCanEdit = True
        Me.chkIsBranch.Location = New System.Drawing.Point(20, 10)
        Me.chkIsBranch.Name = "chkIsBranch"
        Me.chkIsBranch.Properties.AutoHeight = False
        Me.chkIsBranch.Properties.AutoWidth = True
        Me.chkIsBranch.Properties.Caption = "Đơn vị:"
        Me.chkIsBranch.Size = New System.Drawing.Size(60, 20)
        Me.chkIsBranch.TabIndex = 0
        Me.chkIsBranch.Text1 = Nothing
        Me.chkIsBranch.Text2 = Nothing
        Me.chkIsBranch.ToolTip = "0 - Dữ liệu phân bổ lấy của tất cả đơn vị" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "1 - Dữ liệu phân bổ lấy của một đơn vị" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.chkIsBranch.Value = 0
        '
        'cmbiData
        '
        Me.cmbiData.ComboID = Nothing
        Me.cmbiData.DataSource = Nothing
        Me.cmbiData.EditValue = ""
        Me.cmbiData.Enabled = False
        Me.cmbiData.EnterMoveNextControl = True
        Me.cmbiData.IsCanEdit = True
        Me.cmbiData.IsMenuHide = False
        Me.cmbiData.Location = New System.Drawing.Point(250, 10)
        Me.cmbiData.MenuID = ""
        Me.cmbiData.Name = "cmbiData"
        Me.cmbiData.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[False]
        Me.cmbiData.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Close)})
        Me.cmbiData.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbiData.Properties.NullText = ""
        Me.cmbiData.Size = New System.Drawing.Size(50, 20)
        Me.cmbiData.TabIndex = 3
        '
        'txtiDataText
        '
        Me.txtiDataText.EditValue = ""
        Me.txtiDataText.Enabled = False
        Me.txtiDataText.EnterMoveNextControl = True
        Me.txtiDataText.IsASCII = False
        Me.txtiDataText.IsCanEdit = False
        Me.txtiDataText.Location = New System.Drawing.Point(306, 10)
        Me.txtiDataText.Name = "txtiDataText"
        Me.txtiDataText.Properties.MaxLength = 200
        Me.txtiDataText.Size = New System.Drawing.Size(120, 20)
        Me.txtiDataText.TabIndex = 4
        '
        'LabelControl6
        '
        Me.LabelControl6.Location = New System.Drawing.Point(179, 13)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(65, 14)
        Me.LabelControl6.TabIndex = 2
        Me.LabelControl6.Text = "Lớp dữ liệu:"
        Me.LabelControl6.Text1 = Nothing
        Me.LabelControl6.Text2 = Nothing
        '
        'cmbBranchID
        '
        Me.cmbBranchID.ComboID = Nothing
        Me.cmbBranchID.DataSource = Nothing
        Me.cmbBranchID.EditValue = ""
        Me.cmbBranchID.EnterMoveNextControl = True
        Me.cmbBranchID.IsCanEdit = True
        Me.cmbBranchID.IsMenuHide = False
        Me.cmbBranchID.Location = New System.Drawing.Point(83, 10)
        Me.cmbBranchID.MenuID = ""
        Me.cmbBranchID.Name = "cmbBranchID"
        Me.cmbBranchID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[False]
        Me.cmbBranchID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Close)})
        Me.cmbBranchID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbBranchID.Properties.MaxLength = 5
        Me.cmbBranchID.Properties.NullText = ""
        Me.cmbBranchID.Size = New System.Drawing.Size(90, 20)
        Me.cmbBranchID.TabIndex = 1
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
        Me.JS_ActionBar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.JS_ActionBar1.EditEnable = True
        Me.JS_ActionBar1.EditImage = CType(resources.GetObject("JS_ActionBar1.EditImage"), System.Drawing.Image)
        Me.JS_ActionBar1.EditText1 = "Sửa"
        Me.JS_ActionBar1.EditText2 = "Edit"
        Me.JS_ActionBar1.EditVisible = True
        Me.JS_ActionBar1.IsAllow = False
        Me.JS_ActionBar1.IsLockControl = True
        Me.JS_ActionBar1.IsShowAlert = True
        Me.JS_ActionBar1.Location = New System.Drawing.Point(2, 689)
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
        Me.JS_ActionBar1.SaveVisible = True
        Me.JS_ActionBar1.Size = New System.Drawing.Size(1066, 38)
        Me.JS_ActionBar1.TabIndex = 0
        Me.JS_ActionBar1.UndoEnable = True
        Me.JS_ActionBar1.UndoImage = CType(resources.GetObject("JS_ActionBar1.UndoImage"), System.Drawing.Image)
        Me.JS_ActionBar1.UndoText1 = "Khôi phục"
        Me.JS_ActionBar1.UndoText2 = "UnSave"
        Me.JS_ActionBar1.UndoVisible = True
        '
        'GA_frmAllocate
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1350, 729)
        Me.Controls.Add(Me.grbList)
        Me.Controls.Add(Me.DockPanel1)
        Me.Name = "GA_frmAllocate"
        Me.Padding = New System.Windows.Forms.Padding(0)
        Me.Text = "Thiết lập phân bổ"
        CType(Me.DockManager1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DockPanel1.ResumeLayout(False)
        Me.DockPanel1_Container.ResumeLayout(False)
        CType(Me.grbList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grbList.ResumeLayout(False)
        CType(Me.tabList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabList.ResumeLayout(False)
        Me.pageList.ResumeLayout(False)
        CType(Me.dgcList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageEntry.ResumeLayout(False)
        CType(Me.tabDetail, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabDetail.ResumeLayout(False)
        Me.pageAcct2.ResumeLayout(False)
        CType(Me.dgcDetail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvDetail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tabEntry, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabEntry.ResumeLayout(False)
        Me.pageAcct1.ResumeLayout(False)
        Me.pageAcct1.PerformLayout()
        CType(Me.txtMRowID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbCostID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbJobID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbProjID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbAcctID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbValueID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtValueText.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsLocked.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMemo1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMemo2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsBranch.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbiData.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtiDataText.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbBranchID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents DockManager1 As DevExpress.XtraBars.Docking.DockManager
    Friend WithEvents DockPanel1 As DevExpress.XtraBars.Docking.DockPanel
    Friend WithEvents DockPanel1_Container As DevExpress.XtraBars.Docking.ControlContainer
    Friend WithEvents grbList As Libs.JS_GroupControl
    Friend WithEvents JS_FindBar1 As Libs.JS_FindBar
    Friend WithEvents JS_ActionBar1 As Libs.JS_ActionBar
    Friend WithEvents tabList As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents pageList As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents pageEntry As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents dgcList As Libs.JS_GridControl
    Friend WithEvents dgvList As Libs.JS_GridView
    Friend WithEvents tabEntry As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents pageAcct1 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents tabDetail As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents pageAcct2 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents cmbBranchID As Libs.JS_Combo
    Friend WithEvents cmbiData As Libs.JS_Combo
    Friend WithEvents txtiDataText As Libs.JS_TextBox
    Friend WithEvents LabelControl6 As Libs.JS_Label
    Friend WithEvents chkIsBranch As Libs.JS_CheckBox
    Friend WithEvents txtMemo1 As Libs.JS_TextBox
    Friend WithEvents txtMemo2 As Libs.JS_TextBox
    Friend WithEvents LabelControl2 As Libs.JS_Label
    Friend WithEvents chkIsLocked As Libs.JS_CheckBox
    Friend WithEvents cmbValueID As Libs.JS_Combo
    Friend WithEvents txtValueText As Libs.JS_TextBox
    Friend WithEvents JS_Label1 As Libs.JS_Label
    Friend WithEvents cmbCostID As Libs.JS_Combo
    Friend WithEvents JS_Label5 As Libs.JS_Label
    Friend WithEvents cmbJobID As Libs.JS_Combo
    Friend WithEvents JS_Label4 As Libs.JS_Label
    Friend WithEvents cmbProjID As Libs.JS_Combo
    Friend WithEvents JS_Label3 As Libs.JS_Label
    Friend WithEvents cmbAcctID As Libs.JS_Combo
    Friend WithEvents JS_Label2 As Libs.JS_Label
    Friend WithEvents txtMRowID As Libs.JS_TextBox
    Friend WithEvents dgcDetail As Libs.JS_GridControl
    Friend WithEvents dgvDetail As Libs.JS_GridView
End Class
