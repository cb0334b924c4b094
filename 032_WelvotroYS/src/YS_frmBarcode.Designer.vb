<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class YS_frmBarcode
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
        Dim ButtonImageOptions1 As DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions = New DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(YS_frmBarcode))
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
        Me.JS_Label1 = New Welvotro.Libs.JS_Label()
        Me.slkSizeID = New Welvotro.Libs.JS_Search()
        Me.dgvSizeID = New Welvotro.Libs.JS_GridView()
        Me.slkColorID = New Welvotro.Libs.JS_Search()
        Me.dgvColorID = New Welvotro.Libs.JS_GridView()
        Me.slkItemID = New Welvotro.Libs.JS_Search()
        Me.dgvItemID = New Welvotro.Libs.JS_GridView()
        Me.txtItemName1 = New Welvotro.Libs.JS_TextBox()
        Me.chkIsLocked = New Welvotro.Libs.JS_CheckBox()
        Me.lbBankName = New Welvotro.Libs.JS_Label()
        Me.txtBarcode = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label66 = New Welvotro.Libs.JS_Label()
        CType(Me.DockManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DockPanel1.SuspendLayout()
        Me.DockPanel1_Container.SuspendLayout()
        CType(Me.grbList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grbList.SuspendLayout()
        CType(Me.dgcList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_PanelControl1.SuspendLayout()
        CType(Me.slkSizeID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvSizeID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.slkColorID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvColorID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.slkItemID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvItemID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtItemName1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsLocked.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtBarcode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.grbList.CaptionImageOptions.Image = My.Resources.Resources.right_16x16
        Me.grbList.Controls.Add(Me.dgcList)
        Me.grbList.Controls.Add(Me.JS_ActionBar1)
        Me.grbList.Controls.Add(Me.JS_PanelControl1)
        ButtonImageOptions1.Image = My.Resources.Resources.up2_16x16
        Me.grbList.CustomHeaderButtons.AddRange(New DevExpress.XtraEditors.ButtonPanel.IBaseButton() {New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton("Tasks and Logs", False, ButtonImageOptions1, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "Tasks and Logs", -1, True, Nothing, True, False, True, "Task", -1)})
        Me.grbList.CustomHeaderButtonsLocation = DevExpress.Utils.GroupElementLocation.AfterText
        Me.grbList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grbList.IsCanEdit = False
        Me.grbList.Location = New System.Drawing.Point(0, 0)
        Me.grbList.Name = "grbList"
        Me.grbList.Size = New System.Drawing.Size(804, 639)
        Me.grbList.TabIndex = 0
        Me.grbList.Text = "MÃ VẠCH SẢN PHẨM"
        Me.grbList.Value = CType(0, Byte)
        '
        'dgcList
        '
        Me.dgcList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgcList.Location = New System.Drawing.Point(2, 153)
        Me.dgcList.MainView = Me.dgvList
        Me.dgcList.Name = "dgcList"
        Me.dgcList.Size = New System.Drawing.Size(800, 484)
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
        Me.JS_ActionBar1.Location = New System.Drawing.Point(2, 115)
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
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label2)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label1)
        Me.JS_PanelControl1.Controls.Add(Me.slkSizeID)
        Me.JS_PanelControl1.Controls.Add(Me.slkColorID)
        Me.JS_PanelControl1.Controls.Add(Me.slkItemID)
        Me.JS_PanelControl1.Controls.Add(Me.txtItemName1)
        Me.JS_PanelControl1.Controls.Add(Me.chkIsLocked)
        Me.JS_PanelControl1.Controls.Add(Me.lbBankName)
        Me.JS_PanelControl1.Controls.Add(Me.txtBarcode)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label66)
        Me.JS_PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_PanelControl1.IsCanEdit = False
        Me.JS_PanelControl1.Location = New System.Drawing.Point(2, 24)
        Me.JS_PanelControl1.Margin = New System.Windows.Forms.Padding(3, 3, 3, 10)
        Me.JS_PanelControl1.Name = "JS_PanelControl1"
        Me.JS_PanelControl1.Size = New System.Drawing.Size(800, 91)
        Me.JS_PanelControl1.TabIndex = 0
        Me.JS_PanelControl1.Value = CType(0, Byte)
        '
        'JS_Label2
        '
        Me.JS_Label2.Location = New System.Drawing.Point(226, 38)
        Me.JS_Label2.Name = "JS_Label2"
        Me.JS_Label2.Size = New System.Drawing.Size(42, 14)
        Me.JS_Label2.TabIndex = 6
        Me.JS_Label2.Text = "Mã size:"
        '
        'JS_Label1
        '
        Me.JS_Label1.Location = New System.Drawing.Point(15, 38)
        Me.JS_Label1.Name = "JS_Label1"
        Me.JS_Label1.Size = New System.Drawing.Size(46, 14)
        Me.JS_Label1.TabIndex = 4
        Me.JS_Label1.Text = "Mã màu:"
        '
        'slkSizeID
        '
        Me.slkSizeID.EnterMoveNextControl = True
        Me.slkSizeID.IsCanEdit = True
        Me.slkSizeID.IsMenuHide = False
        Me.slkSizeID.Location = New System.Drawing.Point(282, 35)
        Me.slkSizeID.Name = "slkSizeID"
        Me.slkSizeID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkSizeID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkSizeID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.slkSizeID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.slkSizeID.Properties.NullText = ""
        Me.slkSizeID.Properties.PopupView = Me.dgvSizeID
        Me.slkSizeID.Properties.ShowClearButton = False
        Me.slkSizeID.Properties.ShowNullValuePrompt = CType((DevExpress.XtraEditors.ShowNullValuePromptOptions.NullValue Or DevExpress.XtraEditors.ShowNullValuePromptOptions.EditorFocused), DevExpress.XtraEditors.ShowNullValuePromptOptions)
        Me.slkSizeID.Properties.ValidateOnEnterKey = True
        Me.slkSizeID.Size = New System.Drawing.Size(150, 20)
        Me.slkSizeID.TabIndex = 7
        '
        'dgvSizeID
        '
        Me.dgvSizeID.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.dgvSizeID.Name = "dgvSizeID"
        Me.dgvSizeID.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.dgvSizeID.OptionsView.ShowGroupPanel = False
        '
        'slkColorID
        '
        Me.slkColorID.EnterMoveNextControl = True
        Me.slkColorID.IsCanEdit = True
        Me.slkColorID.IsMenuHide = False
        Me.slkColorID.Location = New System.Drawing.Point(69, 35)
        Me.slkColorID.Name = "slkColorID"
        Me.slkColorID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkColorID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkColorID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.slkColorID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.slkColorID.Properties.NullText = ""
        Me.slkColorID.Properties.PopupView = Me.dgvColorID
        Me.slkColorID.Properties.ShowClearButton = False
        Me.slkColorID.Properties.ShowNullValuePrompt = CType((DevExpress.XtraEditors.ShowNullValuePromptOptions.NullValue Or DevExpress.XtraEditors.ShowNullValuePromptOptions.EditorFocused), DevExpress.XtraEditors.ShowNullValuePromptOptions)
        Me.slkColorID.Properties.ValidateOnEnterKey = True
        Me.slkColorID.Size = New System.Drawing.Size(150, 20)
        Me.slkColorID.TabIndex = 5
        '
        'dgvColorID
        '
        Me.dgvColorID.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.dgvColorID.Name = "dgvColorID"
        Me.dgvColorID.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.dgvColorID.OptionsView.ShowGroupPanel = False
        '
        'slkItemID
        '
        Me.slkItemID.EnterMoveNextControl = True
        Me.slkItemID.IsCanEdit = True
        Me.slkItemID.IsMenuHide = False
        Me.slkItemID.Location = New System.Drawing.Point(282, 12)
        Me.slkItemID.Name = "slkItemID"
        Me.slkItemID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkItemID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkItemID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.slkItemID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.slkItemID.Properties.NullText = ""
        Me.slkItemID.Properties.PopupView = Me.dgvItemID
        Me.slkItemID.Properties.ShowClearButton = False
        Me.slkItemID.Properties.ShowNullValuePrompt = CType((DevExpress.XtraEditors.ShowNullValuePromptOptions.NullValue Or DevExpress.XtraEditors.ShowNullValuePromptOptions.EditorFocused), DevExpress.XtraEditors.ShowNullValuePromptOptions)
        Me.slkItemID.Properties.ValidateOnEnterKey = True
        Me.slkItemID.Size = New System.Drawing.Size(150, 20)
        Me.slkItemID.TabIndex = 3
        '
        'dgvItemID
        '
        Me.dgvItemID.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.dgvItemID.Name = "dgvItemID"
        Me.dgvItemID.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.dgvItemID.OptionsView.ShowGroupPanel = False
        '
        'txtItemName1
        '
        Me.txtItemName1.EditValue = ""
        Me.txtItemName1.Enabled = False
        Me.txtItemName1.EnterMoveNextControl = True
        Me.txtItemName1.IsASCII = False
        Me.txtItemName1.IsCanEdit = False
        Me.txtItemName1.Location = New System.Drawing.Point(69, 58)
        Me.txtItemName1.Name = "txtItemName1"
        Me.txtItemName1.Size = New System.Drawing.Size(363, 20)
        Me.txtItemName1.TabIndex = 8
        '
        'chkIsLocked
        '
        Me.chkIsLocked.EnterMoveNextControl = True
        Me.chkIsLocked.IsCanEdit = True
        Me.chkIsLocked.Location = New System.Drawing.Point(438, 58)
        Me.chkIsLocked.Name = "chkIsLocked"
        Me.chkIsLocked.Properties.AutoHeight = False
        Me.chkIsLocked.Properties.AutoWidth = True
        Me.chkIsLocked.Properties.Caption = "Khóa"
        Me.chkIsLocked.Size = New System.Drawing.Size(50, 20)
        Me.chkIsLocked.TabIndex = 9
        Me.chkIsLocked.Value = 0
        '
        'lbBankName
        '
        Me.lbBankName.Location = New System.Drawing.Point(226, 15)
        Me.lbBankName.Name = "lbBankName"
        Me.lbBankName.Size = New System.Drawing.Size(50, 14)
        Me.lbBankName.TabIndex = 2
        Me.lbBankName.Text = "Mã hàng:"
        '
        'txtBarcode
        '
        Me.txtBarcode.EditValue = ""
        Me.txtBarcode.EnterMoveNextControl = True
        Me.txtBarcode.IsASCII = True
        Me.txtBarcode.IsCanEdit = True
        Me.txtBarcode.Location = New System.Drawing.Point(69, 12)
        Me.txtBarcode.Name = "txtBarcode"
        Me.txtBarcode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtBarcode.Properties.MaxLength = 20
        Me.txtBarcode.Size = New System.Drawing.Size(150, 20)
        Me.txtBarcode.TabIndex = 1
        '
        'JS_Label66
        '
        Me.JS_Label66.Location = New System.Drawing.Point(15, 15)
        Me.JS_Label66.Name = "JS_Label66"
        Me.JS_Label66.Size = New System.Drawing.Size(48, 14)
        Me.JS_Label66.TabIndex = 0
        Me.JS_Label66.Text = "Mã vạch:"
        '
        'YS_frmBarcode
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1084, 639)
        Me.Controls.Add(Me.grbList)
        Me.Controls.Add(Me.DockPanel1)
        Me.Name = "YS_frmBarcode"
        Me.Padding = New System.Windows.Forms.Padding(0)
        Me.Text = "Mã vạch sản phẩm"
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
        CType(Me.slkSizeID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvSizeID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.slkColorID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvColorID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.slkItemID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvItemID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtItemName1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsLocked.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtBarcode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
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
    Friend WithEvents chkIsLocked As Libs.JS_CheckBox
    Friend WithEvents lbBankName As Libs.JS_Label
    Friend WithEvents txtBarcode As Libs.JS_TextBox
    Friend WithEvents JS_Label66 As Libs.JS_Label
    Friend WithEvents txtItemName1 As Libs.JS_TextBox
    Friend WithEvents slkSizeID As Libs.JS_Search
    Friend WithEvents dgvSizeID As Libs.JS_GridView
    Friend WithEvents slkColorID As Libs.JS_Search
    Friend WithEvents dgvColorID As Libs.JS_GridView
    Friend WithEvents slkItemID As Libs.JS_Search
    Friend WithEvents dgvItemID As Libs.JS_GridView
    Friend WithEvents JS_Label1 As Libs.JS_Label
    Friend WithEvents JS_Label2 As Libs.JS_Label
End Class
