<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class YP_rpt63General
    Inherits Welvotro.Libs.JS_Form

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(YP_rpt63General))
        Me.DockManager1 = New DevExpress.XtraBars.Docking.DockManager(Me.components)
        Me.DockPanel1 = New DevExpress.XtraBars.Docking.DockPanel()
        Me.DockPanel1_Container = New DevExpress.XtraBars.Docking.ControlContainer()
        Me.XtraScrollableControl1 = New DevExpress.XtraEditors.XtraScrollableControl()
        Me.JS_PrintBar1 = New Welvotro.Libs.JS_PrintBar()
        Me.JS_PanelControl1 = New Welvotro.Libs.JS_PanelControl()
        Me.tabGrid = New DevExpress.XtraTab.XtraTabControl()
        Me.page1 = New DevExpress.XtraTab.XtraTabPage()
        Me.dgcList = New Welvotro.Libs.JS_GridControl()
        Me.dgbList = New Welvotro.Libs.JS_GridBand()
        Me.grbEntry = New Welvotro.Libs.JS_GroupControl()
        Me.optShift = New Welvotro.Libs.JS_RadioGroup()
        Me.slkMacCateID = New Welvotro.Libs.JS_Search()
        Me.dgvMacCateID = New Welvotro.Libs.JS_GridView()
        Me.JS_Label3 = New Welvotro.Libs.JS_Label()
        Me.slkDepartID = New Welvotro.Libs.JS_Search()
        Me.dgvDepartID = New Welvotro.Libs.JS_GridView()
        Me.JS_Label2 = New Welvotro.Libs.JS_Label()
        Me.cldWorkDate = New Welvotro.Libs.JS_DateEdit()
        Me.JS_Label1 = New Welvotro.Libs.JS_Label()
        CType(Me.DockManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DockPanel1.SuspendLayout()
        Me.DockPanel1_Container.SuspendLayout()
        Me.XtraScrollableControl1.SuspendLayout()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_PanelControl1.SuspendLayout()
        CType(Me.tabGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabGrid.SuspendLayout()
        Me.page1.SuspendLayout()
        CType(Me.dgcList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgbList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grbEntry, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grbEntry.SuspendLayout()
        CType(Me.optShift.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.slkMacCateID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvMacCateID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.slkDepartID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvDepartID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldWorkDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cldWorkDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.DockPanel1.Dock = DevExpress.XtraBars.Docking.DockingStyle.Left
        Me.DockPanel1.ID = New System.Guid("0d30177e-116c-40f5-88ce-65f6e64017c0")
        Me.DockPanel1.Location = New System.Drawing.Point(3, 3)
        Me.DockPanel1.Name = "DockPanel1"
        Me.DockPanel1.Options.AllowDockAsTabbedDocument = False
        Me.DockPanel1.Options.AllowDockFill = False
        Me.DockPanel1.Options.ShowCloseButton = False
        Me.DockPanel1.OriginalSize = New System.Drawing.Size(365, 68)
        Me.DockPanel1.Size = New System.Drawing.Size(365, 743)
        Me.DockPanel1.Text = "Tùy chọn in"
        '
        'DockPanel1_Container
        '
        Me.DockPanel1_Container.AutoScroll = True
        Me.DockPanel1_Container.Controls.Add(Me.XtraScrollableControl1)
        Me.DockPanel1_Container.Location = New System.Drawing.Point(3, 26)
        Me.DockPanel1_Container.Name = "DockPanel1_Container"
        Me.DockPanel1_Container.Size = New System.Drawing.Size(358, 714)
        Me.DockPanel1_Container.TabIndex = 0
        '
        'XtraScrollableControl1
        '
        Me.XtraScrollableControl1.Controls.Add(Me.JS_PrintBar1)
        Me.XtraScrollableControl1.Controls.Add(Me.grbEntry)
        Me.XtraScrollableControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XtraScrollableControl1.Location = New System.Drawing.Point(0, 0)
        Me.XtraScrollableControl1.Name = "XtraScrollableControl1"
        Me.XtraScrollableControl1.Size = New System.Drawing.Size(358, 714)
        Me.XtraScrollableControl1.TabIndex = 0
        '
        'JS_PrintBar1
        '
        Me.JS_PrintBar1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_PrintBar1.Appearance.Options.UseFont = True
        Me.JS_PrintBar1.CloseEnable = True
        Me.JS_PrintBar1.CloseImage = CType(resources.GetObject("JS_PrintBar1.CloseImage"), System.Drawing.Image)
        Me.JS_PrintBar1.CloseText1 = "Đóng"
        Me.JS_PrintBar1.CloseVisible = True
        Me.JS_PrintBar1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_PrintBar1.GridEnable = True
        Me.JS_PrintBar1.GridHint = "Xem dữ liệu trên lưới (Ctrl+G)"
        Me.JS_PrintBar1.GridImage = CType(resources.GetObject("JS_PrintBar1.GridImage"), System.Drawing.Image)
        Me.JS_PrintBar1.GridText1 = "Xem lưới"
        Me.JS_PrintBar1.GridVisible = True
        Me.JS_PrintBar1.Location = New System.Drawing.Point(0, 107)
        Me.JS_PrintBar1.Msg = ""
        Me.JS_PrintBar1.Name = "JS_PrintBar1"
        Me.JS_PrintBar1.PivotEnable = True
        Me.JS_PrintBar1.PivotHint = "Xem dữ liệu trên lưới (Ctrl+G)"
        Me.JS_PrintBar1.PivotImage = CType(resources.GetObject("JS_PrintBar1.PivotImage"), System.Drawing.Image)
        Me.JS_PrintBar1.PivotText1 = "Pivot"
        Me.JS_PrintBar1.PivotVisible = True
        Me.JS_PrintBar1.PrintEnable = True
        Me.JS_PrintBar1.PrintHint = "Xem trước khi in (Ctrl+I)"
        Me.JS_PrintBar1.PrintImage = CType(resources.GetObject("JS_PrintBar1.PrintImage"), System.Drawing.Image)
        Me.JS_PrintBar1.PrintText1 = "Xem In"
        Me.JS_PrintBar1.PrintVisible = True
        Me.JS_PrintBar1.Size = New System.Drawing.Size(358, 38)
        Me.JS_PrintBar1.TabIndex = 1
        '
        'JS_PanelControl1
        '
        Me.JS_PanelControl1.Controls.Add(Me.tabGrid)
        Me.JS_PanelControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.JS_PanelControl1.IsCanEdit = False
        Me.JS_PanelControl1.Location = New System.Drawing.Point(368, 3)
        Me.JS_PanelControl1.Name = "JS_PanelControl1"
        Me.JS_PanelControl1.Size = New System.Drawing.Size(713, 743)
        Me.JS_PanelControl1.TabIndex = 0
        Me.JS_PanelControl1.Value = CType(0, Byte)
        '
        'tabGrid
        '
        Me.tabGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabGrid.Location = New System.Drawing.Point(2, 2)
        Me.tabGrid.Name = "tabGrid"
        Me.tabGrid.SelectedTabPage = Me.page1
        Me.tabGrid.Size = New System.Drawing.Size(709, 739)
        Me.tabGrid.TabIndex = 0
        Me.tabGrid.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.page1})
        '
        'page1
        '
        Me.page1.Controls.Add(Me.dgcList)
        Me.page1.Name = "page1"
        Me.page1.Size = New System.Drawing.Size(707, 713)
        Me.page1.Text = "Chi tiết hàng chờ"
        '
        'dgcList
        '
        Me.dgcList.Location = New System.Drawing.Point(54, 55)
        Me.dgcList.MainView = Me.dgbList
        Me.dgcList.Name = "dgcList"
        Me.dgcList.Size = New System.Drawing.Size(489, 226)
        Me.dgcList.TabIndex = 0
        Me.dgcList.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgbList})
        '
        'dgbList
        '
        Me.dgbList.GridControl = Me.dgcList
        Me.dgbList.IsCustomSelection = False
        Me.dgbList.Name = "dgbList"
        '
        'grbEntry
        '
        Me.grbEntry.Controls.Add(Me.optShift)
        Me.grbEntry.Controls.Add(Me.slkMacCateID)
        Me.grbEntry.Controls.Add(Me.JS_Label3)
        Me.grbEntry.Controls.Add(Me.slkDepartID)
        Me.grbEntry.Controls.Add(Me.JS_Label2)
        Me.grbEntry.Controls.Add(Me.cldWorkDate)
        Me.grbEntry.Controls.Add(Me.JS_Label1)
        Me.grbEntry.CustomHeaderButtonsLocation = DevExpress.Utils.GroupElementLocation.AfterText
        Me.grbEntry.Dock = System.Windows.Forms.DockStyle.Top
        Me.grbEntry.IsCanEdit = False
        Me.grbEntry.Location = New System.Drawing.Point(0, 0)
        Me.grbEntry.Name = "grbEntry"
        Me.grbEntry.Size = New System.Drawing.Size(358, 107)
        Me.grbEntry.TabIndex = 2
        Me.grbEntry.Text = "Thông số bắt buộc"
        Me.grbEntry.Value = CType(0, Byte)
        '
        'optShift
        '
        Me.optShift.EditValue = ""
        Me.optShift.EnterMoveNextControl = True
        Me.optShift.IsCanEdit = False
        Me.optShift.Location = New System.Drawing.Point(193, 30)
        Me.optShift.Name = "optShift"
        Me.optShift.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.optShift.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optShift.Properties.Appearance.Options.UseBackColor = True
        Me.optShift.Properties.Appearance.Options.UseFont = True
        Me.optShift.Properties.AppearanceFocused.BackColor = System.Drawing.Color.YellowGreen
        Me.optShift.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.optShift.Properties.ItemHorzAlignment = DevExpress.XtraEditors.RadioItemHorzAlignment.Near
        Me.optShift.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem("1N", "Ca ngày"), New DevExpress.XtraEditors.Controls.RadioGroupItem("2D", "Ca đêm")})
        Me.optShift.Size = New System.Drawing.Size(75, 66)
        Me.optShift.TabIndex = 14
        '
        'slkMacCateID
        '
        Me.slkMacCateID.EnterMoveNextControl = True
        Me.slkMacCateID.IsCanEdit = True
        Me.slkMacCateID.IsMenuHide = True
        Me.slkMacCateID.Location = New System.Drawing.Point(97, 76)
        Me.slkMacCateID.Name = "slkMacCateID"
        Me.slkMacCateID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkMacCateID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkMacCateID.Properties.AppearanceFocused.BackColor = System.Drawing.Color.YellowGreen
        Me.slkMacCateID.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.slkMacCateID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.slkMacCateID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.slkMacCateID.Properties.NullText = ""
        Me.slkMacCateID.Properties.PopupView = Me.dgvMacCateID
        Me.slkMacCateID.Properties.ShowClearButton = False
        Me.slkMacCateID.Properties.ShowNullValuePrompt = CType(5, DevExpress.XtraEditors.ShowNullValuePromptOptions)
        Me.slkMacCateID.Properties.ValidateOnEnterKey = True
        Me.slkMacCateID.Size = New System.Drawing.Size(90, 20)
        Me.slkMacCateID.TabIndex = 11
        '
        'dgvMacCateID
        '
        Me.dgvMacCateID.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.dgvMacCateID.Name = "dgvMacCateID"
        Me.dgvMacCateID.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.dgvMacCateID.OptionsView.ShowGroupPanel = False
        '
        'JS_Label3
        '
        Me.JS_Label3.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label3.Appearance.Options.UseFont = True
        Me.JS_Label3.Location = New System.Drawing.Point(10, 79)
        Me.JS_Label3.Name = "JS_Label3"
        Me.JS_Label3.Size = New System.Drawing.Size(78, 14)
        Me.JS_Label3.TabIndex = 10
        Me.JS_Label3.Text = "Phân loại máy:"
        '
        'slkDepartID
        '
        Me.slkDepartID.EnterMoveNextControl = True
        Me.slkDepartID.IsCanEdit = False
        Me.slkDepartID.IsMenuHide = False
        Me.slkDepartID.Location = New System.Drawing.Point(97, 53)
        Me.slkDepartID.Name = "slkDepartID"
        Me.slkDepartID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkDepartID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.slkDepartID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.slkDepartID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.slkDepartID.Properties.NullText = ""
        Me.slkDepartID.Properties.PopupView = Me.dgvDepartID
        Me.slkDepartID.Properties.ShowClearButton = False
        Me.slkDepartID.Properties.ShowNullValuePrompt = CType(5, DevExpress.XtraEditors.ShowNullValuePromptOptions)
        Me.slkDepartID.Properties.ValidateOnEnterKey = True
        Me.slkDepartID.Size = New System.Drawing.Size(90, 20)
        Me.slkDepartID.TabIndex = 9
        '
        'dgvDepartID
        '
        Me.dgvDepartID.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.dgvDepartID.Name = "dgvDepartID"
        Me.dgvDepartID.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.dgvDepartID.OptionsView.ShowGroupPanel = False
        '
        'JS_Label2
        '
        Me.JS_Label2.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label2.Appearance.Options.UseFont = True
        Me.JS_Label2.Location = New System.Drawing.Point(10, 56)
        Me.JS_Label2.Name = "JS_Label2"
        Me.JS_Label2.Size = New System.Drawing.Size(49, 14)
        Me.JS_Label2.TabIndex = 8
        Me.JS_Label2.Text = "Bộ phận:"
        '
        'cldWorkDate
        '
        Me.cldWorkDate.EditValue = Nothing
        Me.cldWorkDate.EnterMoveNextControl = True
        Me.cldWorkDate.IsCanEdit = False
        Me.cldWorkDate.Location = New System.Drawing.Point(97, 30)
        Me.cldWorkDate.Name = "cldWorkDate"
        Me.cldWorkDate.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cldWorkDate.Properties.Appearance.Options.UseFont = True
        Me.cldWorkDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldWorkDate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cldWorkDate.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.cldWorkDate.Properties.ShowOk = DevExpress.Utils.DefaultBoolean.[True]
        Me.cldWorkDate.Size = New System.Drawing.Size(90, 20)
        Me.cldWorkDate.TabIndex = 7
        '
        'JS_Label1
        '
        Me.JS_Label1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label1.Appearance.Options.UseFont = True
        Me.JS_Label1.Location = New System.Drawing.Point(10, 33)
        Me.JS_Label1.Name = "JS_Label1"
        Me.JS_Label1.Size = New System.Drawing.Size(81, 14)
        Me.JS_Label1.TabIndex = 6
        Me.JS_Label1.Text = "Ngày sản xuất:"
        '
        'YP_rpt63General
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1084, 749)
        Me.Controls.Add(Me.JS_PanelControl1)
        Me.Controls.Add(Me.DockPanel1)
        Me.Name = "YP_rpt63General"
        Me.Text = "Hàng đợi công đoạn trước"
        CType(Me.DockManager1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DockPanel1.ResumeLayout(False)
        Me.DockPanel1_Container.ResumeLayout(False)
        Me.XtraScrollableControl1.ResumeLayout(False)
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_PanelControl1.ResumeLayout(False)
        CType(Me.tabGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabGrid.ResumeLayout(False)
        Me.page1.ResumeLayout(False)
        CType(Me.dgcList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgbList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grbEntry, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grbEntry.ResumeLayout(False)
        Me.grbEntry.PerformLayout()
        CType(Me.optShift.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.slkMacCateID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvMacCateID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.slkDepartID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvDepartID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldWorkDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cldWorkDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents DockManager1 As DevExpress.XtraBars.Docking.DockManager
    Friend WithEvents DockPanel1 As DevExpress.XtraBars.Docking.DockPanel
    Friend WithEvents DockPanel1_Container As DevExpress.XtraBars.Docking.ControlContainer
    Friend WithEvents JS_PanelControl1 As Welvotro.Libs.JS_PanelControl
    Friend WithEvents dgcList As Welvotro.Libs.JS_GridControl
    Friend WithEvents dgbList As Welvotro.Libs.JS_GridBand
    Friend WithEvents tabGrid As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents page1 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents JS_PrintBar1 As Welvotro.Libs.JS_PrintBar
    Friend WithEvents XtraScrollableControl1 As DevExpress.XtraEditors.XtraScrollableControl
    Friend WithEvents grbEntry As Welvotro.Libs.JS_GroupControl
    Friend WithEvents optShift As Welvotro.Libs.JS_RadioGroup
    Friend WithEvents slkMacCateID As Welvotro.Libs.JS_Search
    Friend WithEvents dgvMacCateID As Welvotro.Libs.JS_GridView
    Friend WithEvents JS_Label3 As Welvotro.Libs.JS_Label
    Friend WithEvents slkDepartID As Welvotro.Libs.JS_Search
    Friend WithEvents dgvDepartID As Welvotro.Libs.JS_GridView
    Friend WithEvents JS_Label2 As Welvotro.Libs.JS_Label
    Friend WithEvents cldWorkDate As Welvotro.Libs.JS_DateEdit
    Friend WithEvents JS_Label1 As Welvotro.Libs.JS_Label
End Class
