<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class HK_rptBonus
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
        Me.AP_PeriodDate1 = New Welvotro.AP.AP_ucPeriodDate()
        Me.AP_Branch1 = New Welvotro.AP.AP_ucBranch()
        Me.AP_Depart = New Welvotro.AP.AP_ucPrintListed()
        Me.JS_PrintBar1 = New Welvotro.Libs.JS_PrintBar()
        Me.JS_PanelControl1 = New Welvotro.Libs.JS_PanelControl()
        Me.dgcGrid = New Welvotro.Libs.JS_GridControl()
        Me.dgvGrid = New Welvotro.Libs.JS_GridView()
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
        Me.DockPanel1.Dock = DevExpress.XtraBars.Docking.DockingStyle.Left
        Me.DockPanel1.Name = "DockPanel1"
        Me.DockPanel1.Options.AllowDockAsTabbedDocument = False
        Me.DockPanel1.Options.AllowDockFill = False
        Me.DockPanel1.Options.ShowCloseButton = False
        Me.DockPanel1.OriginalSize = New System.Drawing.Size(370, 200)
        Me.DockPanel1.Size = New System.Drawing.Size(370, 749)
        Me.DockPanel1.Text = "Tùy chọn in"
        '
        'DockPanel1_Container
        '
        Me.DockPanel1_Container.AutoScroll = True
        Me.DockPanel1_Container.Controls.Add(Me.JS_PrintBar1)
        Me.DockPanel1_Container.Controls.Add(Me.AP_Depart)
        Me.DockPanel1_Container.Controls.Add(Me.AP_Branch1)
        Me.DockPanel1_Container.Controls.Add(Me.AP_PeriodDate1)
        Me.DockPanel1_Container.Name = "DockPanel1_Container"
        '
        'AP_PeriodDate1
        '
        Me.AP_PeriodDate1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AP_PeriodDate1.Appearance.Options.UseFont = True
        Me.AP_PeriodDate1.Date1Enable = True
        Me.AP_PeriodDate1.Date2Enable = True
        Me.AP_PeriodDate1.Dock = System.Windows.Forms.DockStyle.Top
        Me.AP_PeriodDate1.iPeriodic = CType(0, Byte)
        Me.AP_PeriodDate1.iRange = CType(0, Byte)
        Me.AP_PeriodDate1.Name = "AP_PeriodDate1"
        Me.AP_PeriodDate1.Padding = New System.Windows.Forms.Padding(2)
        Me.AP_PeriodDate1.PeriodIDEnable = True
        Me.AP_PeriodDate1.PeriodTitle = "Thời gian:"
        Me.AP_PeriodDate1.Size = New System.Drawing.Size(363, 40)
        Me.AP_PeriodDate1.TabIndex = 0
        '
        'AP_Branch1
        '
        Me.AP_Branch1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AP_Branch1.Appearance.Options.UseFont = True
        Me.AP_Branch1.Dock = System.Windows.Forms.DockStyle.Top
        Me.AP_Branch1.IsAllowEdit = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.AP_Branch1.IsAllowListed = True
        Me.AP_Branch1.IsBranch = False
        Me.AP_Branch1.IsBranchEnable = True
        Me.AP_Branch1.Name = "AP_Branch1"
        Me.AP_Branch1.Padding = New System.Windows.Forms.Padding(2)
        Me.AP_Branch1.TextCheck = ""
        Me.AP_Branch1.TextEnable = True
        Me.AP_Branch1.TextTitle = "Đơn vị"
        Me.AP_Branch1.Size = New System.Drawing.Size(363, 40)
        Me.AP_Branch1.TabIndex = 1
        '
        'AP_Depart
        '
        Me.AP_Depart.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AP_Depart.Appearance.Options.UseFont = True
        Me.AP_Depart.ButtonChecked = False
        Me.AP_Depart.ButtonVisible = False
        Me.AP_Depart.Dock = System.Windows.Forms.DockStyle.Top
        Me.AP_Depart.IsAllowEdit = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.AP_Depart.IsAllowListed = True
        Me.AP_Depart.Name = "AP_Depart"
        Me.AP_Depart.Padding = New System.Windows.Forms.Padding(2)
        Me.AP_Depart.Size = New System.Drawing.Size(363, 40)
        Me.AP_Depart.TextTitle = "Bộ phận"
        Me.AP_Depart.TabIndex = 2
        '
        'JS_PrintBar1
        '
        Me.JS_PrintBar1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_PrintBar1.Appearance.Options.UseFont = True
        Me.JS_PrintBar1.CloseEnable = True
        Me.JS_PrintBar1.CloseText1 = "Đóng"
        Me.JS_PrintBar1.CloseVisible = True
        Me.JS_PrintBar1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_PrintBar1.GridEnable = True
        Me.JS_PrintBar1.GridHint = "Xem dữ liệu trên lưới (Ctrl+G)"
        Me.JS_PrintBar1.GridText1 = "Xem lưới"
        Me.JS_PrintBar1.GridVisible = True
        Me.JS_PrintBar1.Msg = ""
        Me.JS_PrintBar1.Name = "JS_PrintBar1"
        Me.JS_PrintBar1.Padding = New System.Windows.Forms.Padding(2)
        Me.JS_PrintBar1.PivotEnable = True
        Me.JS_PrintBar1.PivotHint = "Xem dữ liệu trên Pivot"
        Me.JS_PrintBar1.PivotText1 = "Pivot"
        Me.JS_PrintBar1.PivotVisible = True
        Me.JS_PrintBar1.PrintEnable = True
        Me.JS_PrintBar1.PrintHint = "Xem trước khi in (Ctrl+I)"
        Me.JS_PrintBar1.PrintText1 = "Xem In"
        Me.JS_PrintBar1.PrintVisible = True
        Me.JS_PrintBar1.Size = New System.Drawing.Size(363, 40)
        Me.JS_PrintBar1.TabIndex = 3
        '
        'JS_PanelControl1
        '
        Me.JS_PanelControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.JS_PanelControl1.IsCanEdit = False
        Me.JS_PanelControl1.Name = "JS_PanelControl1"
        Me.JS_PanelControl1.Value = CType(0, Byte)
        Me.JS_PanelControl1.Controls.Add(Me.dgcGrid)
        Me.JS_PanelControl1.TabIndex = 0
        '
        'dgcGrid
        '
        Me.dgcGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgcGrid.MainView = Me.dgvGrid
        Me.dgcGrid.Name = "dgcGrid"
        Me.dgcGrid.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvGrid})
        Me.dgcGrid.TabIndex = 0
        '
        'dgvGrid
        '
        Me.dgvGrid.CheckSelection = Nothing
        Me.dgvGrid.GridControl = Me.dgcGrid
        Me.dgvGrid.GridID = Nothing
        Me.dgvGrid.IsCopyRight = False
        Me.dgvGrid.IsCustomSelection = False
        Me.dgvGrid.IsEnterFocus = False
        Me.dgvGrid.IsRowHeader = True
        Me.dgvGrid.MenuID = ""
        Me.dgvGrid.MouseMoving = False
        Me.dgvGrid.Name = "dgvGrid"
        Me.dgvGrid.SetFocusCol = 0
        '
        'HK_rptBonus
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1084, 749)
        Me.Controls.Add(Me.JS_PanelControl1)
        Me.Controls.Add(Me.DockPanel1)
        Me.Name = "HK_rptBonus"
        Me.Text = "Báo cáo thưởng HTCV"
        CType(Me.DockManager1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DockManager1 As DevExpress.XtraBars.Docking.DockManager
    Friend WithEvents DockPanel1 As DevExpress.XtraBars.Docking.DockPanel
    Friend WithEvents DockPanel1_Container As DevExpress.XtraBars.Docking.ControlContainer
    Friend WithEvents AP_PeriodDate1 As Welvotro.AP.AP_ucPeriodDate
    Friend WithEvents AP_Branch1 As Welvotro.AP.AP_ucBranch
    Friend WithEvents AP_Depart As Welvotro.AP.AP_ucPrintListed
    Friend WithEvents JS_PrintBar1 As Welvotro.Libs.JS_PrintBar
    Friend WithEvents JS_PanelControl1 As Welvotro.Libs.JS_PanelControl
    Friend WithEvents dgcGrid As Welvotro.Libs.JS_GridControl
    Friend WithEvents dgvGrid As Welvotro.Libs.JS_GridView
End Class
