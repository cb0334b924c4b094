<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class HS_frmAdvanceEdit
    Inherits Libs.JS_Form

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
        Dim GroupBoxButton1 As DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions = New DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions()
        Dim GroupBoxButton2 As DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions = New DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(HS_frmAdvanceEdit))
        Me.components = New System.ComponentModel.Container()
        Me.DockManager1 = New DevExpress.XtraBars.Docking.DockManager(Me.components)
        Me.DockPanel1 = New DevExpress.XtraBars.Docking.DockPanel()
        Me.DockPanel1_Container = New DevExpress.XtraBars.Docking.ControlContainer()
        Me.JS_FindBar1 = New Welvotro.Libs.JS_FindBar()
        Me.grbList = New Welvotro.Libs.JS_GroupControl()
        Me.dgcList = New Welvotro.Libs.JS_GridControl()
        Me.dgvList = New Welvotro.Libs.JS_GridView()
        Me.JS_PanelControl1 = New Welvotro.Libs.JS_PanelControl()
        Me.cmbPeriodID = New Welvotro.Libs.JS_Combo()
        Me.LabelControl9 = New Welvotro.Libs.JS_Label()
        Me.JS_ActionBar1 = New Welvotro.Libs.JS_ActionBar()
        CType(Me.DockManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DockPanel1.SuspendLayout()
        Me.DockPanel1_Container.SuspendLayout()
        CType(Me.grbList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grbList.SuspendLayout()
        CType(Me.dgcList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_PanelControl1.SuspendLayout()
        CType(Me.cmbPeriodID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.grbList.Controls.Add(Me.JS_PanelControl1)
        Me.grbList.Controls.Add(Me.JS_ActionBar1)
        GroupBoxButton1.Image = My.Resources.Resources.left_16x16
        GroupBoxButton2.Image = My.Resources.Resources.up2_16x16
        Me.grbList.CustomHeaderButtons.AddRange(New DevExpress.XtraEditors.ButtonPanel.IBaseButton() {New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton("Tình trạng", False, GroupBoxButton1, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "Tình trạng chứng từ", -1, True, Nothing, True, False, True, "Status", -1), New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton("Tasks and Logs", False, GroupBoxButton2, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "Tasks and Logs", -1, True, Nothing, True, False, True, "Task", -1)})
        Me.grbList.CustomHeaderButtonsLocation = DevExpress.Utils.GroupElementLocation.AfterText
        Me.grbList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grbList.IsCanEdit = False
        Me.grbList.Location = New System.Drawing.Point(0, 0)
        Me.grbList.Name = "grbList"
        Me.grbList.Size = New System.Drawing.Size(1070, 729)
        Me.grbList.TabIndex = 0
        Me.grbList.Text = "THIẾT LẬP TẠM ỨNG LƯƠNG"
        Me.grbList.Text1 = Nothing
        Me.grbList.Text2 = Nothing
        Me.grbList.Value = CType(0, Byte)
        '
        'dgcList
        '
        Me.dgcList.Location = New System.Drawing.Point(65, 107)
        Me.dgcList.MainView = Me.dgvList
        Me.dgcList.Name = "dgcList"
        Me.dgcList.Size = New System.Drawing.Size(448, 226)
        Me.dgcList.TabIndex = 1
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
        'JS_PanelControl1
        '
        Me.JS_PanelControl1.Controls.Add(Me.cmbPeriodID)
        Me.JS_PanelControl1.Controls.Add(Me.LabelControl9)
        Me.JS_PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_PanelControl1.IsCanEdit = False
        Me.JS_PanelControl1.Location = New System.Drawing.Point(2, 30)
        Me.JS_PanelControl1.Name = "JS_PanelControl1"
        Me.JS_PanelControl1.Size = New System.Drawing.Size(1066, 34)
        Me.JS_PanelControl1.TabIndex = 0
        Me.JS_PanelControl1.Value = CType(0, Byte)
        '
        'cmbPeriodID
        '
        Me.cmbPeriodID.ComboID = Nothing
        Me.cmbPeriodID.DataSource = Nothing
        Me.cmbPeriodID.EditValue = ""
        Me.cmbPeriodID.EnterMoveNextControl = True
        Me.cmbPeriodID.IsCanEdit = True
        Me.cmbPeriodID.IsMenuHide = False
        Me.cmbPeriodID.Location = New System.Drawing.Point(106, 7)
        Me.cmbPeriodID.MenuID = ""
        Me.cmbPeriodID.Name = "cmbPeriodID"
        Me.cmbPeriodID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbPeriodID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbPeriodID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbPeriodID.Properties.CharacterCasing = CharacterCasing.Upper
        Me.cmbPeriodID.Properties.MaxLength = 5
        Me.cmbPeriodID.Properties.NullText = ""
        Me.cmbPeriodID.Size = New System.Drawing.Size(100, 20)
        Me.cmbPeriodID.TabIndex = 1
        '
        'LabelControl9
        '
        Me.LabelControl9.Location = New System.Drawing.Point(19, 10)
        Me.LabelControl9.Name = "LabelControl9"
        Me.LabelControl9.Size = New System.Drawing.Size(77, 14)
        Me.LabelControl9.TabIndex = 0
        Me.LabelControl9.Text = "Kỳ tính lương:"
        Me.LabelControl9.Text1 = Nothing
        Me.LabelControl9.Text2 = Nothing
        '
        'JS_ActionBar1
        '
        Me.JS_ActionBar1.AddEnable = True
        Me.JS_ActionBar1.AddImage = My.Resources.Resources.Excel
        Me.JS_ActionBar1.AddText1 = "Excel"
        Me.JS_ActionBar1.AddText2 = "Add"
        Me.JS_ActionBar1.AddVisible = False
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
        Me.JS_ActionBar1.DelVisible = False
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
        Me.JS_ActionBar1.TabIndex = 2
        Me.JS_ActionBar1.UndoEnable = True
        Me.JS_ActionBar1.UndoImage = CType(resources.GetObject("JS_ActionBar1.UndoImage"), System.Drawing.Image)
        Me.JS_ActionBar1.UndoText1 = "Khôi phục"
        Me.JS_ActionBar1.UndoText2 = "UnSave"
        Me.JS_ActionBar1.UndoVisible = True
        '
        'HS_frmAdvanceEdit
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1350, 729)
        Me.Controls.Add(Me.grbList)
        Me.Controls.Add(Me.DockPanel1)
        Me.Name = "HS_frmAdvanceEdit"
        Me.Padding = New System.Windows.Forms.Padding(0)
        Me.Text = "Thiết lập Tạm ứng lương"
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
        CType(Me.cmbPeriodID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents DockManager1 As DevExpress.XtraBars.Docking.DockManager
    Friend WithEvents DockPanel1 As DevExpress.XtraBars.Docking.DockPanel
    Friend WithEvents DockPanel1_Container As DevExpress.XtraBars.Docking.ControlContainer
    Friend WithEvents grbList As Libs.JS_GroupControl
    Friend WithEvents JS_FindBar1 As Libs.JS_FindBar
    Friend WithEvents JS_ActionBar1 As Libs.JS_ActionBar
    Friend WithEvents JS_PanelControl1 As Libs.JS_PanelControl
    Friend WithEvents cmbPeriodID As Libs.JS_Combo
    Friend WithEvents LabelControl9 As Libs.JS_Label
    Friend WithEvents dgcList As Libs.JS_GridControl
    Friend WithEvents dgvList As Libs.JS_GridView
End Class
