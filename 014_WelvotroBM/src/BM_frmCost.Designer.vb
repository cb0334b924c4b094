<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BM_frmCost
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
    Private components as System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(BM_frmCost))
        Dim EditorButtonImageOptions1 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim ButtonImageOptions1 As DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions = New DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions()
        Dim ButtonImageOptions2 As DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions = New DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions()
        Me.JS_ActionBar1 = New Welvotro.Libs.JS_ActionBar()
        Me.tabList = New DevExpress.XtraTab.XtraTabControl()
        Me.pageDoc = New Welvotro.Libs.JS_XtraTabPage()
        Me.tabDetail = New DevExpress.XtraTab.XtraTabControl()
        Me.pageDetail = New Welvotro.Libs.JS_XtraTabPage()
        Me.flpTools = New DevExpress.Utils.FlyoutPanel()
        Me.grbTool = New Welvotro.Libs.JS_GroupControl()
        Me.btnCost = New Welvotro.Libs.JS_Button()
        Me.btnExcel = New Welvotro.Libs.JS_Button()
        Me.dgcDetail = New Welvotro.Libs.JS_GridControl()
        Me.dgvDetail = New Welvotro.Libs.JS_GridView()
        Me.tabCommon = New DevExpress.XtraTab.XtraTabControl()
        Me.pageGeneral = New Welvotro.Libs.JS_XtraTabPage()
        Me.cmbPeriodID = New Welvotro.Libs.JS_Combo()
        Me.cldDate2 = New Welvotro.Libs.JS_DateEdit()
        Me.LabelControl1 = New Welvotro.Libs.JS_Label()
        Me.txtMRowID = New Welvotro.Libs.JS_TextBox()
        Me.txtMemo2 = New Welvotro.Libs.JS_TextBox()
        Me.txtMemo1 = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl17 = New Welvotro.Libs.JS_Label()
        Me.cmbBranchID = New Welvotro.Libs.JS_Combo()
        Me.cldDate1 = New Welvotro.Libs.JS_DateEdit()
        Me.LabelControl13 = New Welvotro.Libs.JS_Label()
        Me.LabelControl12 = New Welvotro.Libs.JS_Label()
        Me.lbProjectID = New Welvotro.Libs.JS_Label()
        Me.pageList = New Welvotro.Libs.JS_XtraTabPage()
        Me.SplitContainerControl1 = New Welvotro.Libs.JS_SplitContainerControl()
        Me.dgcList = New Welvotro.Libs.JS_GridControl()
        Me.dgvList = New Welvotro.Libs.JS_GridView()
        Me.JS_FindBar1 = New Welvotro.Libs.JS_FindBar()
        Me.JS_GroupControl1 = New Welvotro.Libs.JS_GroupControl()
        CType(Me.tabList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabList.SuspendLayout()
        Me.pageDoc.SuspendLayout()
        CType(Me.tabDetail, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabDetail.SuspendLayout()
        Me.pageDetail.SuspendLayout()
        CType(Me.flpTools, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.flpTools.SuspendLayout()
        CType(Me.grbTool, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grbTool.SuspendLayout()
        CType(Me.dgcDetail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvDetail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tabCommon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabCommon.SuspendLayout()
        Me.pageGeneral.SuspendLayout()
        CType(Me.cmbPeriodID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldDate2.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldDate2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMRowID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMemo2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMemo1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbBranchID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldDate1.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldDate1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageList.SuspendLayout()
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl1.SuspendLayout()
        CType(Me.dgcList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JS_GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_GroupControl1.SuspendLayout()
        Me.SuspendLayout()
        '
        'JS_ActionBar1
        '
        Me.JS_ActionBar1.AddEnable = true
        Me.JS_ActionBar1.AddImage = CType(resources.GetObject("JS_ActionBar1.AddImage"),System.Drawing.Image)
        Me.JS_ActionBar1.AddText1 = "Thêm"
        Me.JS_ActionBar1.AddText2 = "Add"
        Me.JS_ActionBar1.AddVisible = true
        Me.JS_ActionBar1.Appearance.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.JS_ActionBar1.Appearance.Options.UseFont = true
        Me.JS_ActionBar1.CloseEnable = true
        Me.JS_ActionBar1.CloseImage = CType(resources.GetObject("JS_ActionBar1.CloseImage"),System.Drawing.Image)
        Me.JS_ActionBar1.CloseText1 = "Đóng"
        Me.JS_ActionBar1.CloseText2 = "Close"
        Me.JS_ActionBar1.CloseVisible = true
        Me.JS_ActionBar1.DelEnable = true
        Me.JS_ActionBar1.DelImage = CType(resources.GetObject("JS_ActionBar1.DelImage"),System.Drawing.Image)
        Me.JS_ActionBar1.DelText1 = "Xóa"
        Me.JS_ActionBar1.DelText2 = "Del"
        Me.JS_ActionBar1.DelVisible = true
        Me.JS_ActionBar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.JS_ActionBar1.EditEnable = true
        Me.JS_ActionBar1.EditImage = CType(resources.GetObject("JS_ActionBar1.EditImage"),System.Drawing.Image)
        Me.JS_ActionBar1.EditText1 = "Sửa"
        Me.JS_ActionBar1.EditText2 = "Edit"
        Me.JS_ActionBar1.EditVisible = true
        Me.JS_ActionBar1.IsAllow = false
        Me.JS_ActionBar1.IsLockControl = true
        Me.JS_ActionBar1.IsShowAlert = true
        Me.JS_ActionBar1.Location = New System.Drawing.Point(3, 556)
        Me.JS_ActionBar1.Margin = New System.Windows.Forms.Padding(0)
        Me.JS_ActionBar1.Name = "JS_ActionBar1"
        Me.JS_ActionBar1.NaviEnable = true
        Me.JS_ActionBar1.NaviVisible = true
        Me.JS_ActionBar1.PrintEnable = true
        Me.JS_ActionBar1.PrintImage = CType(resources.GetObject("JS_ActionBar1.PrintImage"),System.Drawing.Image)
        Me.JS_ActionBar1.PrintText1 = "Xem/In"
        Me.JS_ActionBar1.PrintText2 = "Print"
        Me.JS_ActionBar1.PrintVisible = true
        Me.JS_ActionBar1.SaveEnable = true
        Me.JS_ActionBar1.SaveImage = CType(resources.GetObject("JS_ActionBar1.SaveImage"),System.Drawing.Image)
        Me.JS_ActionBar1.SaveText1 = "Lưu"
        Me.JS_ActionBar1.SaveText2 = "Save"
        Me.JS_ActionBar1.SaveVisible = true
        Me.JS_ActionBar1.Size = New System.Drawing.Size(1078, 38)
        Me.JS_ActionBar1.TabIndex = 1
        Me.JS_ActionBar1.UndoEnable = true
        Me.JS_ActionBar1.UndoImage = CType(resources.GetObject("JS_ActionBar1.UndoImage"),System.Drawing.Image)
        Me.JS_ActionBar1.UndoText1 = "Khôi phục"
        Me.JS_ActionBar1.UndoText2 = "UnSave"
        Me.JS_ActionBar1.UndoVisible = true
        '
        'tabList
        '
        Me.tabList.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.tabList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabList.Location = New System.Drawing.Point(3, 31)
        Me.tabList.Margin = New System.Windows.Forms.Padding(0)
        Me.tabList.Name = "tabList"
        Me.tabList.SelectedTabPage = Me.pageDoc
        Me.tabList.Size = New System.Drawing.Size(1072, 519)
        Me.tabList.TabIndex = 0
        Me.tabList.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.pageList, Me.pageDoc})
        '
        'pageDoc
        '
        Me.pageDoc.Controls.Add(Me.tabDetail)
        Me.pageDoc.Controls.Add(Me.tabCommon)
        Me.pageDoc.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.pageDoc.Name = "pageDoc"
        Me.pageDoc.Padding = New System.Windows.Forms.Padding(1)
        Me.pageDoc.Size = New System.Drawing.Size(1066, 490)
        Me.pageDoc.Text = "Chứng từ"
        Me.pageDoc.Text1 = Nothing
        Me.pageDoc.Text2 = Nothing
        '
        'tabDetail
        '
        Me.tabDetail.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        EditorButtonImageOptions1.Image = CType(resources.GetObject("EditorButtonImageOptions1.Image"),System.Drawing.Image)
        EditorButtonImageOptions1.Location = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        Me.tabDetail.CustomHeaderButtons.AddRange(New DevExpress.XtraTab.Buttons.CustomHeaderButton() {New DevExpress.XtraTab.Buttons.CustomHeaderButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "Tiện ích", -1, True, True, EditorButtonImageOptions1, SerializableAppearanceObject1, "", "Tool", Nothing)})
        Me.tabDetail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabDetail.Location = New System.Drawing.Point(1, 122)
        Me.tabDetail.Margin = New System.Windows.Forms.Padding(0)
        Me.tabDetail.Name = "tabDetail"
        Me.tabDetail.SelectedTabPage = Me.pageDetail
        Me.tabDetail.Size = New System.Drawing.Size(1064, 367)
        Me.tabDetail.TabIndex = 1
        Me.tabDetail.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.pageDetail})
        '
        'pageDetail
        '
        Me.pageDetail.Controls.Add(Me.flpTools)
        Me.pageDetail.Controls.Add(Me.dgcDetail)
        Me.pageDetail.Margin = New System.Windows.Forms.Padding(0)
        Me.pageDetail.Name = "pageDetail"
        Me.pageDetail.Padding = New System.Windows.Forms.Padding(1)
        Me.pageDetail.Size = New System.Drawing.Size(1058, 338)
        Me.pageDetail.Text = "Chi tiết"
        Me.pageDetail.Text1 = Nothing
        Me.pageDetail.Text2 = Nothing
        '
        'flpTools
        '
        Me.flpTools.Controls.Add(Me.grbTool)
        Me.flpTools.Location = New System.Drawing.Point(429, 1)
        Me.flpTools.Name = "flpTools"
        Me.flpTools.Options.AnchorType = DevExpress.Utils.Win.PopupToolWindowAnchor.Top
        Me.flpTools.Options.AnimationType = DevExpress.Utils.Win.PopupToolWindowAnimation.Fade
        Me.flpTools.Options.CloseOnHidingOwner = false
        Me.flpTools.OptionsBeakPanel.CloseOnOuterClick = false
        Me.flpTools.OwnerControl = Me.pageDetail
        Me.flpTools.Size = New System.Drawing.Size(200, 272)
        Me.flpTools.TabIndex = 2
        '
        'grbTool
        '
        Me.grbTool.Controls.Add(Me.btnCost)
        Me.grbTool.Controls.Add(Me.btnExcel)
        Me.grbTool.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grbTool.IsCanEdit = false
        Me.grbTool.Location = New System.Drawing.Point(0, 0)
        Me.grbTool.Name = "grbTool"
        Me.grbTool.Size = New System.Drawing.Size(200, 272)
        Me.grbTool.TabIndex = 0
        Me.grbTool.Text = "Tiện ích"
        Me.grbTool.Text1 = Nothing
        Me.grbTool.Text2 = Nothing
        Me.grbTool.Value = CType(0,Byte)
        '
        'btnCost
        '
        Me.btnCost.Appearance.Options.UseTextOptions = true
        Me.btnCost.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnCost.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnCost.ImageOptions.Image = My.Resources.Resources.download_16x16
        Me.btnCost.IsCanEdit = false
        Me.btnCost.Location = New System.Drawing.Point(14, 37)
        Me.btnCost.MenuStrip = Nothing
        Me.btnCost.Name = "btnCost"
        Me.btnCost.Size = New System.Drawing.Size(173, 23)
        Me.btnCost.TabIndex = 0
        Me.btnCost.Text = "Lấy danh sách chi phí"
        Me.btnCost.Text1 = Nothing
        Me.btnCost.Text2 = Nothing
        '
        'btnExcel
        '
        Me.btnExcel.Appearance.Options.UseTextOptions = true
        Me.btnExcel.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnExcel.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnExcel.ImageOptions.Image = CType(resources.GetObject("btnExcel.ImageOptions.Image"),System.Drawing.Image)
        Me.btnExcel.IsCanEdit = false
        Me.btnExcel.Location = New System.Drawing.Point(14, 66)
        Me.btnExcel.MenuStrip = Nothing
        Me.btnExcel.Name = "btnExcel"
        Me.btnExcel.Size = New System.Drawing.Size(173, 23)
        Me.btnExcel.TabIndex = 1
        Me.btnExcel.Text = "Nhận dữ liệu từ Excel"
        Me.btnExcel.Text1 = Nothing
        Me.btnExcel.Text2 = Nothing
        '
        'dgcDetail
        '
        Me.dgcDetail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgcDetail.Location = New System.Drawing.Point(1, 1)
        Me.dgcDetail.MainView = Me.dgvDetail
        Me.dgcDetail.Name = "dgcDetail"
        Me.dgcDetail.Size = New System.Drawing.Size(1056, 336)
        Me.dgcDetail.TabIndex = 0
        Me.dgcDetail.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvDetail})
        '
        'dgvDetail
        '
        Me.dgvDetail.CheckSelection = Nothing
        Me.dgvDetail.ColumnCheck = CType(resources.GetObject("dgvDetail.ColumnCheck"),System.Collections.ObjectModel.Collection(Of String))
        Me.dgvDetail.GridControl = Me.dgcDetail
        Me.dgvDetail.GridID = Nothing
        Me.dgvDetail.IsCopyRight = false
        Me.dgvDetail.IsCustomSelection = false
        Me.dgvDetail.IsEnterFocus = false
        Me.dgvDetail.IsRowHeader = true
        Me.dgvDetail.MenuID = ""
        Me.dgvDetail.MouseMoving = false
        Me.dgvDetail.Name = "dgvDetail"
        Me.dgvDetail.SetFocusCol = 0
        '
        'tabCommon
        '
        Me.tabCommon.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.tabCommon.Dock = System.Windows.Forms.DockStyle.Top
        Me.tabCommon.Location = New System.Drawing.Point(1, 1)
        Me.tabCommon.Margin = New System.Windows.Forms.Padding(0)
        Me.tabCommon.MultiLine = DevExpress.Utils.DefaultBoolean.[True]
        Me.tabCommon.Name = "tabCommon"
        Me.tabCommon.RightToLeftLayout = DevExpress.Utils.DefaultBoolean.[True]
        Me.tabCommon.SelectedTabPage = Me.pageGeneral
        Me.tabCommon.Size = New System.Drawing.Size(1064, 121)
        Me.tabCommon.TabIndex = 0
        Me.tabCommon.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.pageGeneral})
        '
        'pageGeneral
        '
        Me.pageGeneral.AutoScroll = true
        Me.pageGeneral.Controls.Add(Me.cmbPeriodID)
        Me.pageGeneral.Controls.Add(Me.cldDate2)
        Me.pageGeneral.Controls.Add(Me.LabelControl1)
        Me.pageGeneral.Controls.Add(Me.txtMRowID)
        Me.pageGeneral.Controls.Add(Me.txtMemo2)
        Me.pageGeneral.Controls.Add(Me.txtMemo1)
        Me.pageGeneral.Controls.Add(Me.LabelControl17)
        Me.pageGeneral.Controls.Add(Me.cmbBranchID)
        Me.pageGeneral.Controls.Add(Me.cldDate1)
        Me.pageGeneral.Controls.Add(Me.LabelControl13)
        Me.pageGeneral.Controls.Add(Me.LabelControl12)
        Me.pageGeneral.Controls.Add(Me.lbProjectID)
        Me.pageGeneral.Margin = New System.Windows.Forms.Padding(0)
        Me.pageGeneral.Name = "pageGeneral"
        Me.pageGeneral.Padding = New System.Windows.Forms.Padding(1)
        Me.pageGeneral.Size = New System.Drawing.Size(1058, 92)
        Me.pageGeneral.Text = "Thông tin chung"
        Me.pageGeneral.Text1 = Nothing
        Me.pageGeneral.Text2 = Nothing
        '
        'cmbPeriodID
        '
        Me.cmbPeriodID.ComboID = Nothing
        Me.cmbPeriodID.DataSource = Nothing
        Me.cmbPeriodID.EditValue = ""
        Me.cmbPeriodID.EnterMoveNextControl = true
        Me.cmbPeriodID.IsCanEdit = true
        Me.cmbPeriodID.IsMenuHide = false
        Me.cmbPeriodID.Location = New System.Drawing.Point(90, 12)
        Me.cmbPeriodID.MenuID = ""
        Me.cmbPeriodID.Name = "cmbPeriodID"
        Me.cmbPeriodID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[False]
        Me.cmbPeriodID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.cmbPeriodID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.cmbPeriodID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbPeriodID.Properties.MaxLength = 10
        Me.cmbPeriodID.Properties.NullText = ""
        Me.cmbPeriodID.Size = New System.Drawing.Size(90, 20)
        Me.cmbPeriodID.TabIndex = 1
        '
        'cldDate2
        '
        Me.cldDate2.EditValue = New Date(CType(0,Long))
        Me.cldDate2.Enabled = false
        Me.cldDate2.EnterMoveNextControl = true
        Me.cldDate2.IsCanEdit = false
        Me.cldDate2.Location = New System.Drawing.Point(410, 12)
        Me.cldDate2.Name = "cldDate2"
        Me.cldDate2.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.cldDate2.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.cldDate2.Size = New System.Drawing.Size(100, 20)
        Me.cldDate2.TabIndex = 5
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(348, 15)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(56, 14)
        Me.LabelControl1.TabIndex = 4
        Me.LabelControl1.Text = "Đến ngày:"
        Me.LabelControl1.Text1 = Nothing
        Me.LabelControl1.Text2 = Nothing
        '
        'txtMRowID
        '
        Me.txtMRowID.EditValue = ""
        Me.txtMRowID.Enabled = false
        Me.txtMRowID.EnterMoveNextControl = true
        Me.txtMRowID.IsASCII = false
        Me.txtMRowID.IsCanEdit = true
        Me.txtMRowID.Location = New System.Drawing.Point(14, 59)
        Me.txtMRowID.Name = "txtMRowID"
        Me.txtMRowID.Properties.MaxLength = 15
        Me.txtMRowID.Properties.ReadOnly = true
        Me.txtMRowID.Size = New System.Drawing.Size(30, 20)
        Me.txtMRowID.TabIndex = 11
        Me.txtMRowID.TabStop = false
        '
        'txtMemo2
        '
        Me.txtMemo2.EditValue = ""
        Me.txtMemo2.EnterMoveNextControl = true
        Me.txtMemo2.IsASCII = false
        Me.txtMemo2.IsCanEdit = true
        Me.txtMemo2.Location = New System.Drawing.Point(90, 59)
        Me.txtMemo2.Name = "txtMemo2"
        Me.txtMemo2.Properties.MaxLength = 250
        Me.txtMemo2.Size = New System.Drawing.Size(540, 20)
        Me.txtMemo2.TabIndex = 10
        '
        'txtMemo1
        '
        Me.txtMemo1.EditValue = ""
        Me.txtMemo1.EnterMoveNextControl = true
        Me.txtMemo1.IsASCII = false
        Me.txtMemo1.IsCanEdit = true
        Me.txtMemo1.Location = New System.Drawing.Point(90, 36)
        Me.txtMemo1.Name = "txtMemo1"
        Me.txtMemo1.Properties.MaxLength = 250
        Me.txtMemo1.Size = New System.Drawing.Size(540, 20)
        Me.txtMemo1.TabIndex = 9
        '
        'LabelControl17
        '
        Me.LabelControl17.Location = New System.Drawing.Point(14, 39)
        Me.LabelControl17.Name = "LabelControl17"
        Me.LabelControl17.Size = New System.Drawing.Size(49, 14)
        Me.LabelControl17.TabIndex = 8
        Me.LabelControl17.Text = "Diễn giải:"
        Me.LabelControl17.Text1 = Nothing
        Me.LabelControl17.Text2 = Nothing
        '
        'cmbBranchID
        '
        Me.cmbBranchID.ComboID = Nothing
        Me.cmbBranchID.DataSource = Nothing
        Me.cmbBranchID.EditValue = ""
        Me.cmbBranchID.EnterMoveNextControl = true
        Me.cmbBranchID.IsCanEdit = true
        Me.cmbBranchID.IsMenuHide = false
        Me.cmbBranchID.Location = New System.Drawing.Point(560, 12)
        Me.cmbBranchID.MenuID = ""
        Me.cmbBranchID.Name = "cmbBranchID"
        Me.cmbBranchID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[False]
        Me.cmbBranchID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.cmbBranchID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.cmbBranchID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbBranchID.Properties.MaxLength = 10
        Me.cmbBranchID.Properties.NullText = ""
        Me.cmbBranchID.Size = New System.Drawing.Size(70, 20)
        Me.cmbBranchID.TabIndex = 7
        '
        'cldDate1
        '
        Me.cldDate1.EditValue = New Date(2017, 3, 10, 0, 0, 0, 0)
        Me.cldDate1.Enabled = false
        Me.cldDate1.EnterMoveNextControl = true
        Me.cldDate1.IsCanEdit = false
        Me.cldDate1.Location = New System.Drawing.Point(242, 12)
        Me.cldDate1.Name = "cldDate1"
        Me.cldDate1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.cldDate1.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.cldDate1.Size = New System.Drawing.Size(100, 20)
        Me.cldDate1.TabIndex = 3
        '
        'LabelControl13
        '
        Me.LabelControl13.Location = New System.Drawing.Point(516, 15)
        Me.LabelControl13.Name = "LabelControl13"
        Me.LabelControl13.Size = New System.Drawing.Size(38, 14)
        Me.LabelControl13.TabIndex = 6
        Me.LabelControl13.Text = "Đơn vị:"
        Me.LabelControl13.Text1 = Nothing
        Me.LabelControl13.Text2 = Nothing
        '
        'LabelControl12
        '
        Me.LabelControl12.Location = New System.Drawing.Point(186, 15)
        Me.LabelControl12.Name = "LabelControl12"
        Me.LabelControl12.Size = New System.Drawing.Size(50, 14)
        Me.LabelControl12.TabIndex = 2
        Me.LabelControl12.Text = "Từ ngày:"
        Me.LabelControl12.Text1 = Nothing
        Me.LabelControl12.Text2 = Nothing
        '
        'lbProjectID
        '
        Me.lbProjectID.Location = New System.Drawing.Point(14, 15)
        Me.lbProjectID.Name = "lbProjectID"
        Me.lbProjectID.Size = New System.Drawing.Size(71, 14)
        Me.lbProjectID.TabIndex = 0
        Me.lbProjectID.Text = "Kỳ kế hoạch:"
        Me.lbProjectID.Text1 = Nothing
        Me.lbProjectID.Text2 = Nothing
        '
        'pageList
        '
        Me.pageList.Controls.Add(Me.SplitContainerControl1)
        Me.pageList.Name = "pageList"
        Me.pageList.Padding = New System.Windows.Forms.Padding(1)
        Me.pageList.Size = New System.Drawing.Size(1066, 490)
        Me.pageList.Text = "Danh sách"
        Me.pageList.Text1 = Nothing
        Me.pageList.Text2 = Nothing
        '
        'SplitContainerControl1
        '
        Me.SplitContainerControl1.Appearance.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.SplitContainerControl1.Appearance.Options.UseFont = true
        Me.SplitContainerControl1.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.SplitContainerControl1.AppearanceCaption.Options.UseFont = true
        Me.SplitContainerControl1.CaptionImageOptions.Image = CType(resources.GetObject("SplitContainerControl1.CaptionImageOptions.Image"),System.Drawing.Image)
        Me.SplitContainerControl1.CaptionImageOptions.Location = DevExpress.Utils.GroupElementLocation.AfterText
        Me.SplitContainerControl1.CollapsePanel = DevExpress.XtraEditors.SplitCollapsePanel.Panel2
        Me.SplitContainerControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerControl1.FixedPanel = DevExpress.XtraEditors.SplitFixedPanel.Panel2
        Me.SplitContainerControl1.InvertTouchScroll = true
        Me.SplitContainerControl1.Location = New System.Drawing.Point(1, 1)
        Me.SplitContainerControl1.Name = "SplitContainerControl1"
        '
        'SplitContainerControl1.Panel1
        '
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.dgcList)
        Me.SplitContainerControl1.Panel1.Text = "Panel1"
        '
        'SplitContainerControl1.Panel2
        '
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.JS_FindBar1)
        Me.SplitContainerControl1.Panel2.Text = "Panel2"
        Me.SplitContainerControl1.Size = New System.Drawing.Size(1064, 488)
        Me.SplitContainerControl1.SplitterPosition = 265
        Me.SplitContainerControl1.TabIndex = 0
        Me.SplitContainerControl1.Text1 = Nothing
        Me.SplitContainerControl1.Text2 = Nothing
        '
        'dgcList
        '
        Me.dgcList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgcList.Location = New System.Drawing.Point(0, 0)
        Me.dgcList.MainView = Me.dgvList
        Me.dgcList.Margin = New System.Windows.Forms.Padding(0)
        Me.dgcList.Name = "dgcList"
        Me.dgcList.Size = New System.Drawing.Size(794, 488)
        Me.dgcList.TabIndex = 0
        Me.dgcList.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvList})
        '
        'dgvList
        '
        Me.dgvList.CheckSelection = Nothing
        Me.dgvList.ColumnCheck = CType(resources.GetObject("dgvList.ColumnCheck"),System.Collections.ObjectModel.Collection(Of String))
        Me.dgvList.GridControl = Me.dgcList
        Me.dgvList.GridID = Nothing
        Me.dgvList.IsCopyRight = false
        Me.dgvList.IsCustomSelection = false
        Me.dgvList.IsEnterFocus = false
        Me.dgvList.IsRowHeader = true
        Me.dgvList.MenuID = ""
        Me.dgvList.MouseMoving = false
        Me.dgvList.Name = "dgvList"
        Me.dgvList.SetFocusCol = 0
        '
        'JS_FindBar1
        '
        Me.JS_FindBar1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.JS_FindBar1.IsCustomImp = false
        Me.JS_FindBar1.Location = New System.Drawing.Point(0, 0)
        Me.JS_FindBar1.Margin = New System.Windows.Forms.Padding(0)
        Me.JS_FindBar1.Name = "JS_FindBar1"
        Me.JS_FindBar1.SelectedVisible = false
        Me.JS_FindBar1.Size = New System.Drawing.Size(265, 488)
        Me.JS_FindBar1.TabIndex = 0
        '
        'JS_GroupControl1
        '
        Me.JS_GroupControl1.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.JS_GroupControl1.AppearanceCaption.Options.UseFont = true
        Me.JS_GroupControl1.CaptionImageOptions.Image = CType(resources.GetObject("JS_GroupControl1.CaptionImageOptions.Image"),System.Drawing.Image)
        Me.JS_GroupControl1.Controls.Add(Me.tabList)
        ButtonImageOptions1.Image = CType(resources.GetObject("ButtonImageOptions1.Image"),System.Drawing.Image)
        ButtonImageOptions1.Location = DevExpress.XtraEditors.ButtonPanel.ImageLocation.BeforeText
        ButtonImageOptions2.Image = My.Resources.Resources.up2_16x16
        ButtonImageOptions2.Location = DevExpress.XtraEditors.ButtonPanel.ImageLocation.BeforeText
        Me.JS_GroupControl1.CustomHeaderButtons.AddRange(New DevExpress.XtraEditors.ButtonPanel.IBaseButton() {New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton("Tình trạng", false, ButtonImageOptions1, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "Tình trạng chứng từ", -1, true, Nothing, true, false, true, "Status", -1), New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton("Taks and Logs", false, ButtonImageOptions2, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "Taks and Logs", -1, true, Nothing, true, false, true, "Task", -1)})
        Me.JS_GroupControl1.CustomHeaderButtonsLocation = DevExpress.Utils.GroupElementLocation.AfterText
        Me.JS_GroupControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.JS_GroupControl1.IsCanEdit = false
        Me.JS_GroupControl1.Location = New System.Drawing.Point(3, 3)
        Me.JS_GroupControl1.Margin = New System.Windows.Forms.Padding(0)
        Me.JS_GroupControl1.Name = "JS_GroupControl1"
        Me.JS_GroupControl1.Padding = New System.Windows.Forms.Padding(1)
        Me.JS_GroupControl1.Size = New System.Drawing.Size(1078, 553)
        Me.JS_GroupControl1.TabIndex = 0
        Me.JS_GroupControl1.Text = "KẾ HOẠCH CHI PHÍ"
        Me.JS_GroupControl1.Text1 = Nothing
        Me.JS_GroupControl1.Text2 = Nothing
        Me.JS_GroupControl1.Value = CType(0,Byte)
        '
        'BM_frmCost
        '
        Me.Appearance.Options.UseFont = true
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7!, 14!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1084, 597)
        Me.Controls.Add(Me.JS_GroupControl1)
        Me.Controls.Add(Me.JS_ActionBar1)
        Me.Name = "BM_frmCost"
        Me.Text = "Kế hoạch chi phí"
        CType(Me.tabList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabList.ResumeLayout(false)
        Me.pageDoc.ResumeLayout(false)
        CType(Me.tabDetail, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabDetail.ResumeLayout(false)
        Me.pageDetail.ResumeLayout(false)
        CType(Me.flpTools, System.ComponentModel.ISupportInitialize).EndInit()
        Me.flpTools.ResumeLayout(false)
        CType(Me.grbTool, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grbTool.ResumeLayout(false)
        CType(Me.dgcDetail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvDetail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tabCommon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabCommon.ResumeLayout(false)
        Me.pageGeneral.ResumeLayout(false)
        Me.pageGeneral.PerformLayout
        CType(Me.cmbPeriodID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldDate2.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldDate2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMRowID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMemo2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMemo1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbBranchID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldDate1.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldDate1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageList.ResumeLayout(false)
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl1.ResumeLayout(false)
        CType(Me.dgcList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JS_GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_GroupControl1.ResumeLayout(false)
        Me.ResumeLayout(false)

End Sub

    Friend WithEvents JS_ActionBar1 As Libs.JS_ActionBar
    Friend WithEvents tabList As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents pageDoc As Libs.JS_XtraTabPage
    Friend WithEvents tabDetail As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents pageDetail As Libs.JS_XtraTabPage
    Friend WithEvents dgcDetail As Libs.JS_GridControl
    Friend WithEvents dgvDetail As Libs.JS_GridView
    Friend WithEvents tabCommon As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents pageGeneral As Libs.JS_XtraTabPage
    Friend WithEvents txtMRowID As Libs.JS_TextBox
    Friend WithEvents txtMemo2 As Libs.JS_TextBox
    Friend WithEvents txtMemo1 As Libs.JS_TextBox
    Friend WithEvents LabelControl17 As Libs.JS_Label
    Friend WithEvents cmbBranchID As Libs.JS_Combo
    Friend WithEvents cldDate1 As Libs.JS_DateEdit
    Friend WithEvents LabelControl13 As Libs.JS_Label
    Friend WithEvents LabelControl12 As Libs.JS_Label
    Friend WithEvents lbProjectID As Libs.JS_Label
    Friend WithEvents pageList As Libs.JS_XtraTabPage
    Friend WithEvents SplitContainerControl1 As Libs.JS_SplitContainerControl
    Friend WithEvents dgcList As Libs.JS_GridControl
    Friend WithEvents dgvList As Libs.JS_GridView
    Friend WithEvents JS_FindBar1 As Libs.JS_FindBar
    Friend WithEvents JS_GroupControl1 As Libs.JS_GroupControl
    Friend WithEvents flpTools As DevExpress.Utils.FlyoutPanel
    Friend WithEvents grbTool As Libs.JS_GroupControl
    Friend WithEvents btnExcel As Libs.JS_Button
    Friend WithEvents cldDate2 As Libs.JS_DateEdit
    Friend WithEvents LabelControl1 As Libs.JS_Label
    Friend WithEvents cmbPeriodID As Libs.JS_Combo
    Friend WithEvents btnCost As Libs.JS_Button
End Class
