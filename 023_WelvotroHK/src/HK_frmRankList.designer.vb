<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class HK_frmRankList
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
        Dim ButtonImageOptions2 As DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions = New DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(HK_frmRankList))
        Me.DockManager1 = New DevExpress.XtraBars.Docking.DockManager(Me.components)
        Me.DockPanel1 = New DevExpress.XtraBars.Docking.DockPanel()
        Me.DockPanel1_Container = New DevExpress.XtraBars.Docking.ControlContainer()
        Me.JS_FindBar1 = New Welvotro.Libs.JS_FindBar()
        Me.grbList = New Welvotro.Libs.JS_GroupControl()
        Me.JS_PanelControl1 = New Welvotro.Libs.JS_PanelControl()
        Me.txtClassName = New Welvotro.Libs.JS_TextBox()
        Me.cmbClassID = New Welvotro.Libs.JS_Combo()
        Me.JS_Label3 = New Welvotro.Libs.JS_Label()
        Me.nudBonusRate = New Welvotro.Libs.JS_CalcEdit()
        Me.nudScore1 = New Welvotro.Libs.JS_CalcEdit()
        Me.txtRankName = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label2 = New Welvotro.Libs.JS_Label()
        Me.txtRankID = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label1 = New Welvotro.Libs.JS_Label()
        Me.lbProjectID = New Welvotro.Libs.JS_Label()
        Me.JS_ActionBar1 = New Welvotro.Libs.JS_ActionBar()
        Me.dgcList = New Welvotro.Libs.JS_GridControl()
        Me.dgvList = New Welvotro.Libs.JS_GridView()
        CType(Me.DockManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DockPanel1.SuspendLayout()
        Me.DockPanel1_Container.SuspendLayout()
        CType(Me.grbList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grbList.SuspendLayout()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_PanelControl1.SuspendLayout()
        CType(Me.txtClassName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbClassID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudBonusRate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudScore1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRankName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRankID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgcList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.grbList.Size = New System.Drawing.Size(1070, 729)
        Me.grbList.TabIndex = 0
        Me.grbList.Text = "BẢNG XẾP LOẠI KẾT QUẢ ĐÁNH GIÁ"
        Me.grbList.Value = CType(0, Byte)
        '
        'JS_PanelControl1
        '
        Me.JS_PanelControl1.Controls.Add(Me.txtClassName)
        Me.JS_PanelControl1.Controls.Add(Me.cmbClassID)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label3)
        Me.JS_PanelControl1.Controls.Add(Me.nudBonusRate)
        Me.JS_PanelControl1.Controls.Add(Me.nudScore1)
        Me.JS_PanelControl1.Controls.Add(Me.txtRankName)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label2)
        Me.JS_PanelControl1.Controls.Add(Me.txtRankID)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label1)
        Me.JS_PanelControl1.Controls.Add(Me.lbProjectID)
        Me.JS_PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_PanelControl1.IsCanEdit = False
        Me.JS_PanelControl1.Location = New System.Drawing.Point(2, 30)
        Me.JS_PanelControl1.Margin = New System.Windows.Forms.Padding(3, 3, 3, 11)
        Me.JS_PanelControl1.Name = "JS_PanelControl1"
        Me.JS_PanelControl1.Size = New System.Drawing.Size(1066, 73)
        Me.JS_PanelControl1.TabIndex = 0
        Me.JS_PanelControl1.Value = CType(0, Byte)
        '
        'txtClassName
        '
        Me.txtClassName.EditValue = ""
        Me.txtClassName.Enabled = False
        Me.txtClassName.EnterMoveNextControl = True
        Me.txtClassName.IsASCII = False
        Me.txtClassName.IsCanEdit = False
        Me.txtClassName.Location = New System.Drawing.Point(186, 38)
        Me.txtClassName.Name = "txtClassName"
        Me.txtClassName.Properties.MaxLength = 100
        Me.txtClassName.Size = New System.Drawing.Size(250, 20)
        Me.txtClassName.TabIndex = 5
        '
        'cmbClassID
        '
        Me.cmbClassID.ComboID = ""
        Me.cmbClassID.DataSource = Nothing
        Me.cmbClassID.EditValue = ""
        Me.cmbClassID.EnterMoveNextControl = True
        Me.cmbClassID.IsCanEdit = True
        Me.cmbClassID.IsMenuHide = False
        Me.cmbClassID.Location = New System.Drawing.Point(100, 38)
        Me.cmbClassID.MenuID = ""
        Me.cmbClassID.Name = "cmbClassID"
        Me.cmbClassID.Properties.AcceptEditorTextAsNewValue = DevExpress.Utils.DefaultBoolean.[False]
        Me.cmbClassID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbClassID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbClassID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbClassID.Properties.Appearance.Options.UseFont = True
        Me.cmbClassID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete)})
        Me.cmbClassID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbClassID.Properties.DropDownRows = 10
        Me.cmbClassID.Properties.UseDropDownRowsAsMaxCount = True
        Me.cmbClassID.Size = New System.Drawing.Size(80, 20)
        Me.cmbClassID.TabIndex = 4
        '
        'JS_Label3
        '
        Me.JS_Label3.Location = New System.Drawing.Point(15, 40)
        Me.JS_Label3.Name = "JS_Label3"
        Me.JS_Label3.Size = New System.Drawing.Size(82, 14)
        Me.JS_Label3.TabIndex = 3
        Me.JS_Label3.Text = "Lớp đối tượng:"
        '
        'nudBonusRate
        '
        Me.nudBonusRate.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudBonusRate.EnterMoveNextControl = True
        Me.nudBonusRate.FormatString = "N2"
        Me.nudBonusRate.IsCanEdit = True
        Me.nudBonusRate.Location = New System.Drawing.Point(560, 38)
        Me.nudBonusRate.MaxValue = New Decimal(New Integer() {100, 0, 0, 0})
        Me.nudBonusRate.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudBonusRate.Name = "nudBonusRate"
        Me.nudBonusRate.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudBonusRate.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudBonusRate.Properties.Appearance.Options.UseFont = True
        Me.nudBonusRate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete)})
        Me.nudBonusRate.Properties.DisplayFormat.FormatString = "N2"
        Me.nudBonusRate.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudBonusRate.Properties.EditFormat.FormatString = "N2"
        Me.nudBonusRate.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudBonusRate.Properties.ShowCloseButton = True
        Me.nudBonusRate.Size = New System.Drawing.Size(80, 20)
        Me.nudBonusRate.TabIndex = 9
        Me.nudBonusRate.ToolTip = "Là hệ số/điểm tính lương/thưởng HQCV" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(Nhập = 0, nếu Chỉ số khuyến khích = Chỉ số kết quả)"
        '
        'nudScore1
        '
        Me.nudScore1.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudScore1.EnterMoveNextControl = True
        Me.nudScore1.FormatString = "N2"
        Me.nudScore1.IsCanEdit = True
        Me.nudScore1.Location = New System.Drawing.Point(560, 15)
        Me.nudScore1.MaxValue = New Decimal(New Integer() {999, 0, 0, 0})
        Me.nudScore1.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudScore1.Name = "nudScore1"
        Me.nudScore1.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.nudScore1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudScore1.Properties.Appearance.Options.UseFont = True
        Me.nudScore1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete)})
        Me.nudScore1.Properties.DisplayFormat.FormatString = "N2"
        Me.nudScore1.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudScore1.Properties.EditFormat.FormatString = "N2"
        Me.nudScore1.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.nudScore1.Properties.ShowCloseButton = True
        Me.nudScore1.Size = New System.Drawing.Size(80, 20)
        Me.nudScore1.TabIndex = 7
        Me.nudScore1.ToolTip = "Là chỉ số đạt được ở bảng Kết quả đánh giá"
        '
        'txtRankName
        '
        Me.txtRankName.EditValue = ""
        Me.txtRankName.EnterMoveNextControl = True
        Me.txtRankName.IsASCII = False
        Me.txtRankName.IsCanEdit = True
        Me.txtRankName.Location = New System.Drawing.Point(186, 15)
        Me.txtRankName.Name = "txtRankName"
        Me.txtRankName.Properties.MaxLength = 100
        Me.txtRankName.Size = New System.Drawing.Size(250, 20)
        Me.txtRankName.TabIndex = 2
        '
        'JS_Label2
        '
        Me.JS_Label2.Location = New System.Drawing.Point(443, 41)
        Me.JS_Label2.Name = "JS_Label2"
        Me.JS_Label2.Size = New System.Drawing.Size(112, 14)
        Me.JS_Label2.TabIndex = 8
        Me.JS_Label2.Text = "Chỉ số khuyến khích:"
        '
        'txtRankID
        '
        Me.txtRankID.EditValue = ""
        Me.txtRankID.EnterMoveNextControl = True
        Me.txtRankID.IsASCII = True
        Me.txtRankID.IsCanEdit = True
        Me.txtRankID.Location = New System.Drawing.Point(100, 15)
        Me.txtRankID.Name = "txtRankID"
        Me.txtRankID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtRankID.Properties.MaxLength = 3
        Me.txtRankID.Size = New System.Drawing.Size(80, 20)
        Me.txtRankID.TabIndex = 1
        '
        'JS_Label1
        '
        Me.JS_Label1.Location = New System.Drawing.Point(443, 18)
        Me.JS_Label1.Name = "JS_Label1"
        Me.JS_Label1.Size = New System.Drawing.Size(106, 14)
        Me.JS_Label1.TabIndex = 6
        Me.JS_Label1.Text = "Chỉ số kết quả: Từ:"
        '
        'lbProjectID
        '
        Me.lbProjectID.Location = New System.Drawing.Point(15, 18)
        Me.lbProjectID.Name = "lbProjectID"
        Me.lbProjectID.Size = New System.Drawing.Size(64, 14)
        Me.lbProjectID.TabIndex = 0
        Me.lbProjectID.Text = "Mã xếp loại:"
        '
        'JS_ActionBar1
        '
        Me.JS_ActionBar1.AddEnable = True
        Me.JS_ActionBar1.AddImage = CType(resources.GetObject("JS_ActionBar1.AddImage"), System.Drawing.Image)
        Me.JS_ActionBar1.AddText = "Thêm"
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
        Me.JS_ActionBar1.DelVisible = True
        Me.JS_ActionBar1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_ActionBar1.EditEnable = True
        Me.JS_ActionBar1.EditImage = CType(resources.GetObject("JS_ActionBar1.EditImage"), System.Drawing.Image)
        Me.JS_ActionBar1.EditText = "Sửa"
        Me.JS_ActionBar1.EditVisible = True
        Me.JS_ActionBar1.IsAllow = False
        Me.JS_ActionBar1.IsLockControl = True
        Me.JS_ActionBar1.IsShowAlert = True
        Me.JS_ActionBar1.Location = New System.Drawing.Point(2, 103)
        Me.JS_ActionBar1.Name = "JS_ActionBar1"
        Me.JS_ActionBar1.NaviEnable = True
        Me.JS_ActionBar1.NaviVisible = True
        Me.JS_ActionBar1.PrintEnable = True
        Me.JS_ActionBar1.PrintImage = CType(resources.GetObject("JS_ActionBar1.PrintImage"), System.Drawing.Image)
        Me.JS_ActionBar1.PrintText = "Xem/In"
        Me.JS_ActionBar1.PrintVisible = True
        Me.JS_ActionBar1.SaveEnable = True
        Me.JS_ActionBar1.SaveImage = CType(resources.GetObject("JS_ActionBar1.SaveImage"), System.Drawing.Image)
        Me.JS_ActionBar1.SaveText = "Lưu"
        Me.JS_ActionBar1.SaveVisible = True
        Me.JS_ActionBar1.Size = New System.Drawing.Size(1066, 38)
        Me.JS_ActionBar1.TabIndex = 1
        Me.JS_ActionBar1.UndoEnable = True
        Me.JS_ActionBar1.UndoImage = CType(resources.GetObject("JS_ActionBar1.UndoImage"), System.Drawing.Image)
        Me.JS_ActionBar1.UndoText = "Khôi phục"
        Me.JS_ActionBar1.UndoVisible = True
        '
        'dgcList
        '
        Me.dgcList.Location = New System.Drawing.Point(445, 193)
        Me.dgcList.MainView = Me.dgvList
        Me.dgcList.Name = "dgcList"
        Me.dgcList.Size = New System.Drawing.Size(361, 235)
        Me.dgcList.TabIndex = 2
        Me.dgcList.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvList})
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
        'HK_frmRankList
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1350, 729)
        Me.Controls.Add(Me.grbList)
        Me.Controls.Add(Me.DockPanel1)
        Me.Name = "HK_frmRankList"
        Me.Padding = New System.Windows.Forms.Padding(0)
        Me.Text = "Bảng xếp loại kết quả đánh giá"
        CType(Me.DockManager1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DockPanel1.ResumeLayout(False)
        Me.DockPanel1_Container.ResumeLayout(False)
        CType(Me.grbList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grbList.ResumeLayout(False)
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_PanelControl1.ResumeLayout(False)
        Me.JS_PanelControl1.PerformLayout()
        CType(Me.txtClassName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbClassID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudBonusRate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudScore1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRankName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRankID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgcList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DockManager1 As DevExpress.XtraBars.Docking.DockManager
    Friend WithEvents DockPanel1 As DevExpress.XtraBars.Docking.DockPanel
    Friend WithEvents DockPanel1_Container As DevExpress.XtraBars.Docking.ControlContainer
    Friend WithEvents grbList As Welvotro.Libs.JS_GroupControl
    Friend WithEvents JS_FindBar1 As Welvotro.Libs.JS_FindBar
    Friend WithEvents JS_PanelControl1 As Welvotro.Libs.JS_PanelControl
    Friend WithEvents txtClassName As Welvotro.Libs.JS_TextBox
    Friend WithEvents cmbClassID As Welvotro.Libs.JS_Combo
    Friend WithEvents JS_Label3 As Welvotro.Libs.JS_Label
    Friend WithEvents nudBonusRate As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents nudScore1 As Welvotro.Libs.JS_CalcEdit
    Friend WithEvents txtRankName As Welvotro.Libs.JS_TextBox
    Friend WithEvents JS_Label2 As Welvotro.Libs.JS_Label
    Friend WithEvents txtRankID As Welvotro.Libs.JS_TextBox
    Friend WithEvents JS_Label1 As Welvotro.Libs.JS_Label
    Friend WithEvents lbProjectID As Welvotro.Libs.JS_Label
    Friend WithEvents JS_ActionBar1 As Welvotro.Libs.JS_ActionBar
    Friend WithEvents dgcList As Welvotro.Libs.JS_GridControl
    Friend WithEvents dgvList As Welvotro.Libs.JS_GridView
End Class
