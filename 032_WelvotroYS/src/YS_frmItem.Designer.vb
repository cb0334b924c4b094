<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class YS_frmItem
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(YS_frmItem))
        Me.DockManager1 = New DevExpress.XtraBars.Docking.DockManager(Me.components)
        Me.DockPanel1 = New DevExpress.XtraBars.Docking.DockPanel()
        Me.DockPanel1_Container = New DevExpress.XtraBars.Docking.ControlContainer()
        Me.JS_FindBar1 = New Welvotro.Libs.JS_FindBar()
        Me.grbList = New Welvotro.Libs.JS_GroupControl()
        Me.dgcList = New Welvotro.Libs.JS_GridControl()
        Me.dgvList = New Welvotro.Libs.JS_GridView()
        Me.JS_ActionBar1 = New Welvotro.Libs.JS_ActionBar()
        Me.JS_PanelControl1 = New Welvotro.Libs.JS_PanelControl()
        Me.txtUMname = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label3 = New Welvotro.Libs.JS_Label()
        Me.chkIsSize = New Welvotro.Libs.JS_CheckBox()
        Me.chkIsColor = New Welvotro.Libs.JS_CheckBox()
        Me.txtMaterial = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label2 = New Welvotro.Libs.JS_Label()
        Me.txtBarcode = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label1 = New Welvotro.Libs.JS_Label()
        Me.btnID = New Welvotro.Libs.JS_Button()
        Me.chkIsLocked = New Welvotro.Libs.JS_CheckBox()
        Me.txtItemName2 = New Welvotro.Libs.JS_TextBox()
        Me.txtItemName1 = New Welvotro.Libs.JS_TextBox()
        Me.lbBankName = New Welvotro.Libs.JS_Label()
        Me.txtItemID = New Welvotro.Libs.JS_TextBox()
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
        CType(Me.txtUMname.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsSize.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsColor.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMaterial.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtBarcode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsLocked.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtItemName2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtItemName1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtItemID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.grbList.Text = "DANH MỤC HÀNG"
        Me.grbList.Value = CType(0, Byte)
        '
        'dgcList
        '
        Me.dgcList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgcList.Location = New System.Drawing.Point(2, 172)
        Me.dgcList.MainView = Me.dgvList
        Me.dgcList.Name = "dgcList"
        Me.dgcList.Size = New System.Drawing.Size(800, 465)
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
        Me.JS_ActionBar1.Location = New System.Drawing.Point(2, 134)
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
        Me.JS_PanelControl1.Controls.Add(Me.txtUMname)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label3)
        Me.JS_PanelControl1.Controls.Add(Me.chkIsSize)
        Me.JS_PanelControl1.Controls.Add(Me.chkIsColor)
        Me.JS_PanelControl1.Controls.Add(Me.txtMaterial)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label2)
        Me.JS_PanelControl1.Controls.Add(Me.txtBarcode)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label1)
        Me.JS_PanelControl1.Controls.Add(Me.btnID)
        Me.JS_PanelControl1.Controls.Add(Me.chkIsLocked)
        Me.JS_PanelControl1.Controls.Add(Me.txtItemName2)
        Me.JS_PanelControl1.Controls.Add(Me.txtItemName1)
        Me.JS_PanelControl1.Controls.Add(Me.lbBankName)
        Me.JS_PanelControl1.Controls.Add(Me.txtItemID)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label66)
        Me.JS_PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_PanelControl1.IsCanEdit = False
        Me.JS_PanelControl1.Location = New System.Drawing.Point(2, 24)
        Me.JS_PanelControl1.Margin = New System.Windows.Forms.Padding(3, 3, 3, 10)
        Me.JS_PanelControl1.Name = "JS_PanelControl1"
        Me.JS_PanelControl1.Size = New System.Drawing.Size(800, 110)
        Me.JS_PanelControl1.TabIndex = 0
        Me.JS_PanelControl1.Value = CType(0, Byte)
        '
        'txtUMname
        '
        Me.txtUMname.EditValue = ""
        Me.txtUMname.EnterMoveNextControl = True
        Me.txtUMname.IsASCII = True
        Me.txtUMname.IsCanEdit = True
        Me.txtUMname.Location = New System.Drawing.Point(531, 10)
        Me.txtUMname.Name = "txtUMname"
        Me.txtUMname.Properties.MaxLength = 10
        Me.txtUMname.Size = New System.Drawing.Size(70, 20)
        Me.txtUMname.TabIndex = 6
        '
        'JS_Label3
        '
        Me.JS_Label3.Location = New System.Drawing.Point(502, 13)
        Me.JS_Label3.Name = "JS_Label3"
        Me.JS_Label3.Size = New System.Drawing.Size(23, 14)
        Me.JS_Label3.TabIndex = 5
        Me.JS_Label3.Text = "Đvt:"
        '
        'chkIsSize
        '
        Me.chkIsSize.EnterMoveNextControl = True
        Me.chkIsSize.IsCanEdit = True
        Me.chkIsSize.Location = New System.Drawing.Point(531, 79)
        Me.chkIsSize.Name = "chkIsSize"
        Me.chkIsSize.Properties.AutoHeight = False
        Me.chkIsSize.Properties.AutoWidth = True
        Me.chkIsSize.Properties.Caption = "Size"
        Me.chkIsSize.Size = New System.Drawing.Size(44, 20)
        Me.chkIsSize.TabIndex = 14
        Me.chkIsSize.ToolTip = "Quản lý Size"
        Me.chkIsSize.Value = 0
        '
        'chkIsColor
        '
        Me.chkIsColor.EnterMoveNextControl = True
        Me.chkIsColor.IsCanEdit = True
        Me.chkIsColor.Location = New System.Drawing.Point(531, 56)
        Me.chkIsColor.Name = "chkIsColor"
        Me.chkIsColor.Properties.AutoHeight = False
        Me.chkIsColor.Properties.AutoWidth = True
        Me.chkIsColor.Properties.Caption = "Màu"
        Me.chkIsColor.Size = New System.Drawing.Size(45, 20)
        Me.chkIsColor.TabIndex = 13
        Me.chkIsColor.ToolTip = "Quản lý màu"
        Me.chkIsColor.Value = 0
        '
        'txtMaterial
        '
        Me.txtMaterial.EditValue = ""
        Me.txtMaterial.EnterMoveNextControl = True
        Me.txtMaterial.IsASCII = False
        Me.txtMaterial.IsCanEdit = True
        Me.txtMaterial.Location = New System.Drawing.Point(123, 79)
        Me.txtMaterial.Name = "txtMaterial"
        Me.txtMaterial.Properties.MaxLength = 200
        Me.txtMaterial.Size = New System.Drawing.Size(402, 20)
        Me.txtMaterial.TabIndex = 11
        '
        'JS_Label2
        '
        Me.JS_Label2.Location = New System.Drawing.Point(16, 82)
        Me.JS_Label2.Name = "JS_Label2"
        Me.JS_Label2.Size = New System.Drawing.Size(101, 14)
        Me.JS_Label2.TabIndex = 10
        Me.JS_Label2.Text = "Nguyên liệu chính:"
        '
        'txtBarcode
        '
        Me.txtBarcode.EditValue = ""
        Me.txtBarcode.EnterMoveNextControl = True
        Me.txtBarcode.IsASCII = True
        Me.txtBarcode.IsCanEdit = True
        Me.txtBarcode.Location = New System.Drawing.Point(382, 10)
        Me.txtBarcode.Name = "txtBarcode"
        Me.txtBarcode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtBarcode.Properties.MaxLength = 15
        Me.txtBarcode.Size = New System.Drawing.Size(114, 20)
        Me.txtBarcode.TabIndex = 4
        '
        'JS_Label1
        '
        Me.JS_Label1.Location = New System.Drawing.Point(301, 13)
        Me.JS_Label1.Name = "JS_Label1"
        Me.JS_Label1.Size = New System.Drawing.Size(79, 14)
        Me.JS_Label1.TabIndex = 3
        Me.JS_Label1.Text = "Mã vạch hàng:"
        '
        'btnID
        '
        Me.btnID.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Hide
        Me.btnID.ImageOptions.Image = CType(resources.GetObject("btnID.ImageOptions.Image"), System.Drawing.Image)
        Me.btnID.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnID.IsCanEdit = False
        Me.btnID.Location = New System.Drawing.Point(275, 10)
        Me.btnID.MenuStrip = Nothing
        Me.btnID.Name = "btnID"
        Me.btnID.Size = New System.Drawing.Size(20, 20)
        Me.btnID.TabIndex = 2
        Me.btnID.TabStop = False
        '
        'chkIsLocked
        '
        Me.chkIsLocked.EnterMoveNextControl = True
        Me.chkIsLocked.IsCanEdit = True
        Me.chkIsLocked.Location = New System.Drawing.Point(531, 33)
        Me.chkIsLocked.Name = "chkIsLocked"
        Me.chkIsLocked.Properties.AutoHeight = False
        Me.chkIsLocked.Properties.AutoWidth = True
        Me.chkIsLocked.Properties.Caption = "Khóa"
        Me.chkIsLocked.Size = New System.Drawing.Size(50, 20)
        Me.chkIsLocked.TabIndex = 12
        Me.chkIsLocked.Value = 0
        '
        'txtItemName2
        '
        Me.txtItemName2.EditValue = ""
        Me.txtItemName2.EnterMoveNextControl = True
        Me.txtItemName2.IsASCII = False
        Me.txtItemName2.IsCanEdit = True
        Me.txtItemName2.Location = New System.Drawing.Point(73, 56)
        Me.txtItemName2.Name = "txtItemName2"
        Me.txtItemName2.Properties.MaxLength = 200
        Me.txtItemName2.Size = New System.Drawing.Size(452, 20)
        Me.txtItemName2.TabIndex = 9
        '
        'txtItemName1
        '
        Me.txtItemName1.EditValue = ""
        Me.txtItemName1.EnterMoveNextControl = True
        Me.txtItemName1.IsASCII = False
        Me.txtItemName1.IsCanEdit = True
        Me.txtItemName1.Location = New System.Drawing.Point(73, 33)
        Me.txtItemName1.Name = "txtItemName1"
        Me.txtItemName1.Properties.MaxLength = 200
        Me.txtItemName1.Size = New System.Drawing.Size(452, 20)
        Me.txtItemName1.TabIndex = 8
        '
        'lbBankName
        '
        Me.lbBankName.Location = New System.Drawing.Point(16, 36)
        Me.lbBankName.Name = "lbBankName"
        Me.lbBankName.Size = New System.Drawing.Size(57, 14)
        Me.lbBankName.TabIndex = 7
        Me.lbBankName.Text = "Tên hàng:"
        '
        'txtItemID
        '
        Me.txtItemID.EditValue = ""
        Me.txtItemID.EnterMoveNextControl = True
        Me.txtItemID.IsASCII = True
        Me.txtItemID.IsCanEdit = True
        Me.txtItemID.Location = New System.Drawing.Point(73, 10)
        Me.txtItemID.Name = "txtItemID"
        Me.txtItemID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtItemID.Properties.MaxLength = 25
        Me.txtItemID.Size = New System.Drawing.Size(200, 20)
        Me.txtItemID.TabIndex = 1
        '
        'JS_Label66
        '
        Me.JS_Label66.Location = New System.Drawing.Point(16, 13)
        Me.JS_Label66.Name = "JS_Label66"
        Me.JS_Label66.Size = New System.Drawing.Size(50, 14)
        Me.JS_Label66.TabIndex = 0
        Me.JS_Label66.Text = "Mã hàng:"
        '
        'YS_frmItem
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1084, 639)
        Me.Controls.Add(Me.grbList)
        Me.Controls.Add(Me.DockPanel1)
        Me.Name = "YS_frmItem"
        Me.Padding = New System.Windows.Forms.Padding(0)
        Me.Text = "Danh mục hàng"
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
        CType(Me.txtUMname.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsSize.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsColor.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMaterial.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtBarcode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsLocked.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtItemName2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtItemName1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtItemID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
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
    Friend WithEvents btnID As Welvotro.Libs.JS_Button
    Friend WithEvents chkIsLocked As Welvotro.Libs.JS_CheckBox
    Friend WithEvents txtItemName2 As Welvotro.Libs.JS_TextBox
    Friend WithEvents txtItemName1 As Welvotro.Libs.JS_TextBox
    Friend WithEvents lbBankName As Welvotro.Libs.JS_Label
    Friend WithEvents txtItemID As Welvotro.Libs.JS_TextBox
    Friend WithEvents JS_Label66 As Welvotro.Libs.JS_Label
    Friend WithEvents JS_Label1 As Welvotro.Libs.JS_Label
    Friend WithEvents txtBarcode As Welvotro.Libs.JS_TextBox
    Friend WithEvents chkIsSize As Welvotro.Libs.JS_CheckBox
    Friend WithEvents chkIsColor As Welvotro.Libs.JS_CheckBox
    Friend WithEvents txtMaterial As Welvotro.Libs.JS_TextBox
    Friend WithEvents JS_Label2 As Welvotro.Libs.JS_Label
    Friend WithEvents txtUMname As Welvotro.Libs.JS_TextBox
    Friend WithEvents JS_Label3 As Welvotro.Libs.JS_Label
End Class
