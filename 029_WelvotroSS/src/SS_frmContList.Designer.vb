<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SS_frmContList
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SS_frmContList))
        Me.DockManager1 = New DevExpress.XtraBars.Docking.DockManager(Me.components)
        Me.DockPanel1 = New DevExpress.XtraBars.Docking.DockPanel()
        Me.DockPanel1_Container = New DevExpress.XtraBars.Docking.ControlContainer()
        Me.JS_FindBar1 = New Welvotro.Libs.JS_FindBar()
        Me.grbList = New Welvotro.Libs.JS_GroupControl()
        Me.dgcList = New Welvotro.Libs.JS_GridControl()
        Me.dgvList = New Welvotro.Libs.JS_GridView()
        Me.JS_ActionBar1 = New Welvotro.Libs.JS_ActionBar()
        Me.JS_PanelControl1 = New Welvotro.Libs.JS_PanelControl()
        Me.slkObjectID = New Welvotro.Libs.JS_Search()
        Me.dgvObjectID = New Welvotro.Libs.JS_GridView()
        Me.txtPortName = New Welvotro.Libs.JS_TextBox()
        Me.txtObjectName = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label1 = New Welvotro.Libs.JS_Label()
        Me.cmbPortID = New Welvotro.Libs.JS_Combo()
        Me.LabelControl2 = New Welvotro.Libs.JS_Label()
        Me.btnID = New Welvotro.Libs.JS_Button()
        Me.txtContType = New Welvotro.Libs.JS_TextBox()
        Me.chkIsClosed = New Welvotro.Libs.JS_CheckBox()
        Me.LabelControl1 = New Welvotro.Libs.JS_Label()
        Me.txtContNo = New Welvotro.Libs.JS_TextBox()
        Me.lbCont = New Welvotro.Libs.JS_Label()
        Me.JS_Label2 = New Welvotro.Libs.JS_Label()
        Me.cldExportDate = New Welvotro.Libs.JS_DateEdit()
        CType(Me.DockManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DockPanel1.SuspendLayout()
        Me.DockPanel1_Container.SuspendLayout()
        CType(Me.grbList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grbList.SuspendLayout()
        CType(Me.dgcList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_PanelControl1.SuspendLayout()
        CType(Me.slkObjectID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvObjectID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPortName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtObjectName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbPortID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtContType.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsClosed.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtContNo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldExportDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldExportDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.grbList.CaptionImageOptions.Image = My.Resources.Resources.apply_16x16
        Me.grbList.Controls.Add(Me.dgcList)
        Me.grbList.Controls.Add(Me.JS_ActionBar1)
        Me.grbList.Controls.Add(Me.JS_PanelControl1)
        Me.grbList.CustomHeaderButtonsLocation = DevExpress.Utils.GroupElementLocation.AfterText
        Me.grbList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grbList.IsCanEdit = False
        Me.grbList.Location = New System.Drawing.Point(0, 0)
        Me.grbList.Name = "grbList"
        Me.grbList.Size = New System.Drawing.Size(804, 639)
        Me.grbList.TabIndex = 0
        Me.grbList.Text = "DANH SÁCH MÃ CONT"
        Me.grbList.Value = CType(0, Byte)
        '
        'dgcList
        '
        Me.dgcList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgcList.Location = New System.Drawing.Point(2, 178)
        Me.dgcList.MainView = Me.dgvList
        Me.dgcList.Name = "dgcList"
        Me.dgcList.Size = New System.Drawing.Size(800, 459)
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
        Me.JS_ActionBar1.Location = New System.Drawing.Point(2, 140)
        Me.JS_ActionBar1.Name = "JS_ActionBar1"
        Me.JS_ActionBar1.NaviEnable = True
        Me.JS_ActionBar1.NaviVisible = True
        Me.JS_ActionBar1.PrintEnable = True
        Me.JS_ActionBar1.PrintImage = CType(resources.GetObject("JS_ActionBar1.PrintImage"), System.Drawing.Image)
        Me.JS_ActionBar1.PrintText = "Xem/In"
        Me.JS_ActionBar1.PrintToolTip = "Xem trước khi in (Ctrl+I)"
        Me.JS_ActionBar1.PrintVisible = False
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
        Me.JS_PanelControl1.Controls.Add(Me.cldExportDate)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label2)
        Me.JS_PanelControl1.Controls.Add(Me.slkObjectID)
        Me.JS_PanelControl1.Controls.Add(Me.txtPortName)
        Me.JS_PanelControl1.Controls.Add(Me.txtObjectName)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label1)
        Me.JS_PanelControl1.Controls.Add(Me.cmbPortID)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl2)
        Me.JS_PanelControl1.Controls.Add(Me.btnID)
        Me.JS_PanelControl1.Controls.Add(Me.txtContType)
        Me.JS_PanelControl1.Controls.Add(Me.chkIsClosed)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl1)
        Me.JS_PanelControl1.Controls.Add(Me.txtContNo)
        Me.JS_PanelControl1.Controls.Add(Me.lbCont)
        Me.JS_PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_PanelControl1.IsCanEdit = False
        Me.JS_PanelControl1.Location = New System.Drawing.Point(2, 24)
        Me.JS_PanelControl1.Margin = New System.Windows.Forms.Padding(3, 3, 3, 14)
        Me.JS_PanelControl1.Name = "JS_PanelControl1"
        Me.JS_PanelControl1.Size = New System.Drawing.Size(800, 116)
        Me.JS_PanelControl1.TabIndex = 0
        Me.JS_PanelControl1.Value = CType(0, Byte)
        '
        'slkObjectID
        '
        Me.slkObjectID.EnterMoveNextControl = True
        Me.slkObjectID.IsCanEdit = True
        Me.slkObjectID.IsMenuHide = False
        Me.slkObjectID.Location = New System.Drawing.Point(91, 58)
        Me.slkObjectID.Name = "slkObjectID"
        Me.slkObjectID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkObjectID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkObjectID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Close)})
        Me.slkObjectID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.slkObjectID.Properties.NullText = ""
        Me.slkObjectID.Properties.PopupView = Me.dgvObjectID
        Me.slkObjectID.Size = New System.Drawing.Size(120, 20)
        Me.slkObjectID.TabIndex = 9
        '
        'dgvObjectID
        '
        Me.dgvObjectID.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.dgvObjectID.Name = "dgvObjectID"
        Me.dgvObjectID.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.dgvObjectID.OptionsView.ShowGroupPanel = False
        '
        'txtPortName
        '
        Me.txtPortName.EditValue = ""
        Me.txtPortName.Enabled = False
        Me.txtPortName.EnterMoveNextControl = True
        Me.txtPortName.IsASCII = False
        Me.txtPortName.IsCanEdit = False
        Me.txtPortName.Location = New System.Drawing.Point(217, 81)
        Me.txtPortName.Name = "txtPortName"
        Me.txtPortName.Properties.MaxLength = 200
        Me.txtPortName.Size = New System.Drawing.Size(300, 20)
        Me.txtPortName.TabIndex = 13
        '
        'txtObjectName
        '
        Me.txtObjectName.EditValue = ""
        Me.txtObjectName.Enabled = False
        Me.txtObjectName.EnterMoveNextControl = True
        Me.txtObjectName.IsASCII = False
        Me.txtObjectName.IsCanEdit = False
        Me.txtObjectName.Location = New System.Drawing.Point(217, 58)
        Me.txtObjectName.Name = "txtObjectName"
        Me.txtObjectName.Properties.MaxLength = 200
        Me.txtObjectName.Size = New System.Drawing.Size(300, 20)
        Me.txtObjectName.TabIndex = 10
        '
        'JS_Label1
        '
        Me.JS_Label1.Location = New System.Drawing.Point(20, 84)
        Me.JS_Label1.Name = "JS_Label1"
        Me.JS_Label1.Size = New System.Drawing.Size(56, 14)
        Me.JS_Label1.TabIndex = 11
        Me.JS_Label1.Text = "Cảng đến:"
        '
        'cmbPortID
        '
        Me.cmbPortID.EditValue = ""
        Me.cmbPortID.EnterMoveNextControl = True
        Me.cmbPortID.IsCanEdit = True
        Me.cmbPortID.IsMenuHide = False
        Me.cmbPortID.Location = New System.Drawing.Point(91, 81)
        Me.cmbPortID.Name = "cmbPortID"
        Me.cmbPortID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbPortID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbPortID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Close)})
        Me.cmbPortID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbPortID.Properties.MaxLength = 5
        Me.cmbPortID.Properties.NullText = ""
        Me.cmbPortID.Size = New System.Drawing.Size(120, 20)
        Me.cmbPortID.TabIndex = 12
        Me.cmbPortID.ToolTip = "Chọn kho, nếu vị trí là riêng của 1 kho." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(bỏ trống, nếu vị trí sử dụng chung cho nh" & _
    "iều kho)"
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(20, 61)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(68, 14)
        Me.LabelControl2.TabIndex = 8
        Me.LabelControl2.Text = "Khách hàng:"
        '
        'btnID
        '
        Me.btnID.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnID.ImageOptions.Image = CType(resources.GetObject("btnID.ImageOptions.Image"), System.Drawing.Image)
        Me.btnID.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnID.IsCanEdit = False
        Me.btnID.Location = New System.Drawing.Point(215, 12)
        Me.btnID.MenuStrip = Nothing
        Me.btnID.Name = "btnID"
        Me.btnID.Size = New System.Drawing.Size(20, 20)
        Me.btnID.TabIndex = 2
        Me.btnID.TabStop = False
        '
        'txtContType
        '
        Me.txtContType.EditValue = ""
        Me.txtContType.EnterMoveNextControl = True
        Me.txtContType.IsASCII = False
        Me.txtContType.IsCanEdit = True
        Me.txtContType.Location = New System.Drawing.Point(91, 35)
        Me.txtContType.Name = "txtContType"
        Me.txtContType.Properties.MaxLength = 20
        Me.txtContType.Size = New System.Drawing.Size(144, 20)
        Me.txtContType.TabIndex = 4
        '
        'chkIsClosed
        '
        Me.chkIsClosed.EnterMoveNextControl = True
        Me.chkIsClosed.IsCanEdit = True
        Me.chkIsClosed.Location = New System.Drawing.Point(443, 35)
        Me.chkIsClosed.Name = "chkIsClosed"
        Me.chkIsClosed.Properties.AutoHeight = False
        Me.chkIsClosed.Properties.AutoWidth = True
        Me.chkIsClosed.Properties.Caption = "Khóa"
        Me.chkIsClosed.Size = New System.Drawing.Size(50, 20)
        Me.chkIsClosed.TabIndex = 7
        Me.chkIsClosed.Value = 0
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(20, 38)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(56, 14)
        Me.LabelControl1.TabIndex = 3
        Me.LabelControl1.Text = "Loại công:"
        '
        'txtContNo
        '
        Me.txtContNo.EditValue = ""
        Me.txtContNo.EnterMoveNextControl = True
        Me.txtContNo.IsASCII = True
        Me.txtContNo.IsCanEdit = True
        Me.txtContNo.Location = New System.Drawing.Point(91, 12)
        Me.txtContNo.Name = "txtContNo"
        Me.txtContNo.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtContNo.Properties.MaxLength = 20
        Me.txtContNo.Size = New System.Drawing.Size(120, 20)
        Me.txtContNo.TabIndex = 1
        '
        'lbCont
        '
        Me.lbCont.Location = New System.Drawing.Point(20, 15)
        Me.lbCont.Name = "lbCont"
        Me.lbCont.Size = New System.Drawing.Size(65, 14)
        Me.lbCont.TabIndex = 0
        Me.lbCont.Text = "Mã số Cont:"
        '
        'JS_Label2
        '
        Me.JS_Label2.Location = New System.Drawing.Point(241, 38)
        Me.JS_Label2.Name = "JS_Label2"
        Me.JS_Label2.Size = New System.Drawing.Size(89, 14)
        Me.JS_Label2.TabIndex = 5
        Me.JS_Label2.Text = "Ngày xuất cảng:"
        '
        'cldExportDate
        '
        Me.cldExportDate.EditValue = Nothing
        Me.cldExportDate.EnterMoveNextControl = True
        Me.cldExportDate.IsCanEdit = True
        Me.cldExportDate.Location = New System.Drawing.Point(337, 35)
        Me.cldExportDate.Name = "cldExportDate"
        Me.cldExportDate.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cldExportDate.Properties.Appearance.Options.UseFont = True
        Me.cldExportDate.Properties.AppearanceFocused.BackColor = System.Drawing.Color.YellowGreen
        Me.cldExportDate.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cldExportDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Close)})
        Me.cldExportDate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Close)})
        Me.cldExportDate.Properties.MaskSettings.Set("MaskManagerType", GetType(DevExpress.Data.Mask.DateTimeMaskManager))
        Me.cldExportDate.Properties.MaskSettings.Set("useAdvancingCaret", True)
        Me.cldExportDate.Properties.ShowOk = DevExpress.Utils.DefaultBoolean.[True]
        Me.cldExportDate.Size = New System.Drawing.Size(100, 20)
        Me.cldExportDate.TabIndex = 6
        '
        'SS_frmContList
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1084, 639)
        Me.Controls.Add(Me.grbList)
        Me.Controls.Add(Me.DockPanel1)
        Me.Name = "SS_frmContList"
        Me.Padding = New System.Windows.Forms.Padding(0)
        Me.Text = "Danh sách Mã Cont"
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
        CType(Me.slkObjectID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvObjectID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPortName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtObjectName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbPortID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtContType.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsClosed.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtContNo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldExportDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldExportDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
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
    Friend WithEvents LabelControl2 As Libs.JS_Label
    Friend WithEvents btnID As Libs.JS_Button
    Friend WithEvents txtContType As Libs.JS_TextBox
    Friend WithEvents chkIsClosed As Libs.JS_CheckBox
    Friend WithEvents LabelControl1 As Libs.JS_Label
    Friend WithEvents txtContNo As Libs.JS_TextBox
    Friend WithEvents lbCont As Libs.JS_Label
    Friend WithEvents txtPortName As Libs.JS_TextBox
    Friend WithEvents txtObjectName As Libs.JS_TextBox
    Friend WithEvents JS_Label1 As Libs.JS_Label
    Friend WithEvents cmbPortID As Libs.JS_Combo
    Friend WithEvents slkObjectID As Libs.JS_Search
    Friend WithEvents dgvObjectID As Libs.JS_GridView
    Friend WithEvents cldExportDate As Libs.JS_DateEdit
    Friend WithEvents JS_Label2 As Libs.JS_Label
End Class
