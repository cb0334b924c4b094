<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CL_frmPMpack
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CL_frmPMpack))
        Me.DockManager1 = New DevExpress.XtraBars.Docking.DockManager(Me.components)
        Me.DockPanel1 = New DevExpress.XtraBars.Docking.DockPanel()
        Me.DockPanel1_Container = New DevExpress.XtraBars.Docking.ControlContainer()
        Me.JS_FindBar1 = New Welvotro.Libs.JS_FindBar()
        Me.grbList = New Welvotro.Libs.JS_GroupControl()
        Me.dgcList = New Welvotro.Libs.JS_GridControl()
        Me.dgvList = New Welvotro.Libs.JS_GridView()
        Me.JS_ActionBar1 = New Welvotro.Libs.JS_ActionBar()
        Me.JS_PanelControl1 = New Welvotro.Libs.JS_PanelControl()
        Me.chkIsExclude = New Welvotro.Libs.JS_CheckBox()
        Me.nudMaxQty = New Welvotro.Libs.JS_CalcEdit()
        Me.JS_Label2 = New Welvotro.Libs.JS_Label()
        Me.txtTagsName = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label1 = New Welvotro.Libs.JS_Label()
        Me.txtPackName2 = New Welvotro.Libs.JS_TextBox()
        Me.nudWeightKG = New Welvotro.Libs.JS_CalcEdit()
        Me.txtPackName1 = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl3 = New Welvotro.Libs.JS_Label()
        Me.LabelControl2 = New Welvotro.Libs.JS_Label()
        Me.txtPackID = New Welvotro.Libs.JS_TextBox()
        Me.LabelControl1 = New Welvotro.Libs.JS_Label()
        Me.chkIsLocked = New Welvotro.Libs.JS_CheckBox()
        Me.btnID = New Welvotro.Libs.JS_Button()
        CType(Me.DockManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DockPanel1.SuspendLayout()
        Me.DockPanel1_Container.SuspendLayout()
        CType(Me.grbList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grbList.SuspendLayout()
        CType(Me.dgcList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_PanelControl1.SuspendLayout()
        CType(Me.chkIsExclude.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudMaxQty.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTagsName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPackName2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudWeightKG.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPackName1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPackID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.DockPanel1.Size = New System.Drawing.Size(280, 639)
        Me.DockPanel1.Text = "Công cụ Tìm kiếm"
        '
        'DockPanel1_Container
        '
        Me.DockPanel1_Container.AutoScroll = True
        Me.DockPanel1_Container.Controls.Add(Me.JS_FindBar1)
        Me.DockPanel1_Container.Location = New System.Drawing.Point(4, 26)
        Me.DockPanel1_Container.Name = "DockPanel1_Container"
        Me.DockPanel1_Container.Size = New System.Drawing.Size(273, 610)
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
        Me.JS_FindBar1.Size = New System.Drawing.Size(273, 610)
        Me.JS_FindBar1.TabIndex = 0
        '
        'grbList
        '
        Me.grbList.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grbList.AppearanceCaption.Options.UseFont = True
        Me.grbList.CaptionImageOptions.Image = Global.Welvotro.CL.My.Resources.Resources.right_16x16
        Me.grbList.Controls.Add(Me.dgcList)
        Me.grbList.Controls.Add(Me.JS_ActionBar1)
        Me.grbList.Controls.Add(Me.JS_PanelControl1)
        ButtonImageOptions1.Image = Global.Welvotro.CL.My.Resources.Resources.up2_16x16
        Me.grbList.CustomHeaderButtons.AddRange(New DevExpress.XtraEditors.ButtonPanel.IBaseButton() {New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton("Tasks and Logs", False, ButtonImageOptions1, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "Tasks and Logs", -1, True, Nothing, True, False, True, "Task", -1)})
        Me.grbList.CustomHeaderButtonsLocation = DevExpress.Utils.GroupElementLocation.AfterText
        Me.grbList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grbList.IsCanEdit = False
        Me.grbList.Location = New System.Drawing.Point(0, 0)
        Me.grbList.Name = "grbList"
        Me.grbList.Size = New System.Drawing.Size(804, 639)
        Me.grbList.TabIndex = 0
        Me.grbList.Text = "BAO BÌ, PHỤ KIỆN ĐÓNG HÀNG"
        Me.grbList.Value = CType(0, Byte)
        '
        'dgcList
        '
        Me.dgcList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgcList.Location = New System.Drawing.Point(2, 218)
        Me.dgcList.MainView = Me.dgvList
        Me.dgcList.Name = "dgcList"
        Me.dgcList.Size = New System.Drawing.Size(800, 419)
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
        Me.JS_ActionBar1.Location = New System.Drawing.Point(2, 180)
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
        Me.JS_ActionBar1.Size = New System.Drawing.Size(800, 38)
        Me.JS_ActionBar1.TabIndex = 1
        Me.JS_ActionBar1.UndoEnable = True
        Me.JS_ActionBar1.UndoImage = CType(resources.GetObject("JS_ActionBar1.UndoImage"), System.Drawing.Image)
        Me.JS_ActionBar1.UndoText = "Khôi phục"
        Me.JS_ActionBar1.UndoToolTip = "Hủy bỏ (Ctrl+K)"
        Me.JS_ActionBar1.UndoVisible = True
        '
        'JS_PanelControl1
        '
        Me.JS_PanelControl1.Controls.Add(Me.btnID)
        Me.JS_PanelControl1.Controls.Add(Me.chkIsExclude)
        Me.JS_PanelControl1.Controls.Add(Me.nudMaxQty)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label2)
        Me.JS_PanelControl1.Controls.Add(Me.txtTagsName)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label1)
        Me.JS_PanelControl1.Controls.Add(Me.txtPackName2)
        Me.JS_PanelControl1.Controls.Add(Me.nudWeightKG)
        Me.JS_PanelControl1.Controls.Add(Me.txtPackName1)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl3)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl2)
        Me.JS_PanelControl1.Controls.Add(Me.txtPackID)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl1)
        Me.JS_PanelControl1.Controls.Add(Me.chkIsLocked)
        Me.JS_PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_PanelControl1.IsCanEdit = False
        Me.JS_PanelControl1.Location = New System.Drawing.Point(2, 24)
        Me.JS_PanelControl1.Margin = New System.Windows.Forms.Padding(3, 3, 3, 11)
        Me.JS_PanelControl1.Name = "JS_PanelControl1"
        Me.JS_PanelControl1.Size = New System.Drawing.Size(800, 156)
        Me.JS_PanelControl1.TabIndex = 0
        Me.JS_PanelControl1.Value = CType(0, Byte)
        '
        'chkIsExclude
        '
        Me.chkIsExclude.EnterMoveNextControl = True
        Me.chkIsExclude.IsCanEdit = True
        Me.chkIsExclude.Location = New System.Drawing.Point(140, 127)
        Me.chkIsExclude.Name = "chkIsExclude"
        Me.chkIsExclude.Properties.AutoHeight = False
        Me.chkIsExclude.Properties.AutoWidth = True
        Me.chkIsExclude.Properties.Caption = "Bao bì, phụ kiện KHÔNG Nhập/Xuất/Tồn cùng/kèm hàng"
        Me.chkIsExclude.Size = New System.Drawing.Size(334, 20)
        Me.chkIsExclude.TabIndex = 12
        Me.chkIsExclude.Value = 0
        '
        'nudMaxQty
        '
        Me.nudMaxQty.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudMaxQty.EnterMoveNextControl = True
        Me.nudMaxQty.FormatString = "N0"
        Me.nudMaxQty.IsCanEdit = True
        Me.nudMaxQty.Location = New System.Drawing.Point(443, 102)
        Me.nudMaxQty.MaxValue = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nudMaxQty.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudMaxQty.Name = "nudMaxQty"
        Me.nudMaxQty.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.nudMaxQty.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Close, "", -1, True, False, True, DevExpress.Utils.ToolTipAnchor.[Default])})
        Me.nudMaxQty.Properties.DisplayFormat.FormatString = "N0"
        Me.nudMaxQty.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudMaxQty.Properties.EditFormat.FormatString = "N0"
        Me.nudMaxQty.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudMaxQty.Properties.MaxLength = 18
        Me.nudMaxQty.Properties.ShowCloseButton = True
        Me.nudMaxQty.Size = New System.Drawing.Size(48, 20)
        Me.nudMaxQty.TabIndex = 11
        Me.nudMaxQty.ToolTip = "Nhập = 1, nếu trọng lượng phụ kiện không cố định."
        '
        'JS_Label2
        '
        Me.JS_Label2.Location = New System.Drawing.Point(246, 105)
        Me.JS_Label2.Name = "JS_Label2"
        Me.JS_Label2.Size = New System.Drawing.Size(191, 14)
        Me.JS_Label2.TabIndex = 10
        Me.JS_Label2.Text = "Số lượng sử dụng tối đa/1 lần cân:"
        '
        'txtTagsName
        '
        Me.txtTagsName.EditValue = ""
        Me.txtTagsName.EnterMoveNextControl = True
        Me.txtTagsName.IsASCII = False
        Me.txtTagsName.IsCanEdit = True
        Me.txtTagsName.Location = New System.Drawing.Point(140, 79)
        Me.txtTagsName.Name = "txtTagsName"
        Me.txtTagsName.Properties.MaxLength = 200
        Me.txtTagsName.Size = New System.Drawing.Size(350, 20)
        Me.txtTagsName.TabIndex = 7
        Me.txtTagsName.ToolTip = "dùng ; để ngăn cách nhiều từ khóa."
        '
        'JS_Label1
        '
        Me.JS_Label1.Location = New System.Drawing.Point(16, 82)
        Me.JS_Label1.Name = "JS_Label1"
        Me.JS_Label1.Size = New System.Drawing.Size(97, 14)
        Me.JS_Label1.TabIndex = 6
        Me.JS_Label1.Text = "Từ khóa (để lọc):"
        '
        'txtPackName2
        '
        Me.txtPackName2.EditValue = ""
        Me.txtPackName2.EnterMoveNextControl = True
        Me.txtPackName2.IsASCII = False
        Me.txtPackName2.IsCanEdit = True
        Me.txtPackName2.Location = New System.Drawing.Point(140, 56)
        Me.txtPackName2.Name = "txtPackName2"
        Me.txtPackName2.Properties.MaxLength = 200
        Me.txtPackName2.Size = New System.Drawing.Size(350, 20)
        Me.txtPackName2.TabIndex = 5
        '
        'nudWeightKG
        '
        Me.nudWeightKG.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudWeightKG.EnterMoveNextControl = True
        Me.nudWeightKG.FormatString = "N4"
        Me.nudWeightKG.IsCanEdit = True
        Me.nudWeightKG.Location = New System.Drawing.Point(140, 102)
        Me.nudWeightKG.MaxValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudWeightKG.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudWeightKG.Name = "nudWeightKG"
        Me.nudWeightKG.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.nudWeightKG.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Close, "", -1, True, False, True, DevExpress.Utils.ToolTipAnchor.[Default])})
        Me.nudWeightKG.Properties.DisplayFormat.FormatString = "N4"
        Me.nudWeightKG.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudWeightKG.Properties.EditFormat.FormatString = "N4"
        Me.nudWeightKG.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudWeightKG.Properties.MaxLength = 18
        Me.nudWeightKG.Properties.ShowCloseButton = True
        Me.nudWeightKG.Size = New System.Drawing.Size(100, 20)
        Me.nudWeightKG.TabIndex = 9
        Me.nudWeightKG.ToolTip = "Nhập = 0, nếu trọng lượng phụ kiện không cố định"
        '
        'txtPackName1
        '
        Me.txtPackName1.EditValue = ""
        Me.txtPackName1.EnterMoveNextControl = True
        Me.txtPackName1.IsASCII = False
        Me.txtPackName1.IsCanEdit = True
        Me.txtPackName1.Location = New System.Drawing.Point(140, 33)
        Me.txtPackName1.Name = "txtPackName1"
        Me.txtPackName1.Properties.MaxLength = 200
        Me.txtPackName1.Size = New System.Drawing.Size(350, 20)
        Me.txtPackName1.TabIndex = 4
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(16, 105)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(100, 14)
        Me.LabelControl3.TabIndex = 8
        Me.LabelControl3.Text = "Trọng lượng (Kg):"
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(16, 36)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(118, 14)
        Me.LabelControl2.TabIndex = 3
        Me.LabelControl2.Text = "Tên bao bì, phụ kiện:"
        '
        'txtPackID
        '
        Me.txtPackID.EditValue = ""
        Me.txtPackID.EnterMoveNextControl = True
        Me.txtPackID.IsASCII = True
        Me.txtPackID.IsCanEdit = True
        Me.txtPackID.Location = New System.Drawing.Point(140, 10)
        Me.txtPackID.Name = "txtPackID"
        Me.txtPackID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtPackID.Properties.MaxLength = 10
        Me.txtPackID.Size = New System.Drawing.Size(150, 20)
        Me.txtPackID.TabIndex = 1
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(16, 13)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(111, 14)
        Me.LabelControl1.TabIndex = 0
        Me.LabelControl1.Text = "Mã bao bì, phụ kiện:"
        '
        'chkIsLocked
        '
        Me.chkIsLocked.EnterMoveNextControl = True
        Me.chkIsLocked.IsCanEdit = True
        Me.chkIsLocked.Location = New System.Drawing.Point(441, 10)
        Me.chkIsLocked.Name = "chkIsLocked"
        Me.chkIsLocked.Properties.AutoHeight = False
        Me.chkIsLocked.Properties.AutoWidth = True
        Me.chkIsLocked.Properties.Caption = "Khóa"
        Me.chkIsLocked.Size = New System.Drawing.Size(50, 20)
        Me.chkIsLocked.TabIndex = 2
        Me.chkIsLocked.Value = 0
        '
        'btnID
        '
        Me.btnID.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnID.ImageOptions.Image = CType(resources.GetObject("btnID.ImageOptions.Image"), System.Drawing.Image)
        Me.btnID.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnID.IsCanEdit = False
        Me.btnID.Location = New System.Drawing.Point(296, 10)
        Me.btnID.MenuStrip = Nothing
        Me.btnID.Name = "btnID"
        Me.btnID.Size = New System.Drawing.Size(20, 20)
        Me.btnID.TabIndex = 13
        Me.btnID.TabStop = False
        '
        'CL_frmPMpack
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1084, 639)
        Me.Controls.Add(Me.grbList)
        Me.Controls.Add(Me.DockPanel1)
        Me.Name = "CL_frmPMpack"
        Me.Padding = New System.Windows.Forms.Padding(0)
        Me.Text = "Bao bì, phụ kiện đóng hàng"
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
        CType(Me.chkIsExclude.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudMaxQty.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTagsName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPackName2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudWeightKG.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPackName1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPackID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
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
    Friend WithEvents JS_PanelControl1 As Welvotro.Libs.JS_PanelControl
    Friend WithEvents nudWeightKG As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents txtPackName1 As Welvotro.Libs.JS_TextBox
    Friend WithEvents LabelControl3 As Welvotro.Libs.JS_Label
    Friend WithEvents LabelControl2 As Welvotro.Libs.JS_Label
    Friend WithEvents txtPackID As Welvotro.Libs.JS_TextBox
    Friend WithEvents LabelControl1 As Welvotro.Libs.JS_Label
    Friend WithEvents chkIsLocked As Welvotro.Libs.JS_CheckBox
    Friend WithEvents txtTagsName As Welvotro.Libs.JS_TextBox
    Friend WithEvents JS_Label1 As Welvotro.Libs.JS_Label
    Friend WithEvents txtPackName2 As Welvotro.Libs.JS_TextBox
    Friend WithEvents nudMaxQty As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents JS_Label2 As Welvotro.Libs.JS_Label
    Friend WithEvents chkIsExclude As Welvotro.Libs.JS_CheckBox
    Friend WithEvents btnID As Welvotro.Libs.JS_Button

End Class
