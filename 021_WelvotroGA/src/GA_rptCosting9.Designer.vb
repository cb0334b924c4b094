<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class GA_rptCosting9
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(GA_rptCosting9))
        Dim XyDiagram1 As DevExpress.XtraCharts.XYDiagram = New DevExpress.XtraCharts.XYDiagram()
        Dim Series1 As DevExpress.XtraCharts.Series = New DevExpress.XtraCharts.Series()
        Dim SeriesPoint1 As DevExpress.XtraCharts.SeriesPoint = New DevExpress.XtraCharts.SeriesPoint(CType(0.0R, Object), New Object() {0.2R})
        Dim SeriesPoint2 As DevExpress.XtraCharts.SeriesPoint = New DevExpress.XtraCharts.SeriesPoint(CType(1.0R, Object), New Object() {7.0R})
        Dim SeriesPoint3 As DevExpress.XtraCharts.SeriesPoint = New DevExpress.XtraCharts.SeriesPoint(CType(2.0R, Object), New Object() {7.3R})
        Dim SeriesPoint4 As DevExpress.XtraCharts.SeriesPoint = New DevExpress.XtraCharts.SeriesPoint(CType(3.0R, Object), New Object() {9.5R})
        Dim SeriesPoint5 As DevExpress.XtraCharts.SeriesPoint = New DevExpress.XtraCharts.SeriesPoint(CType(4.0R, Object), New Object() {4.8R})
        Dim SideBySideBarSeriesLabel1 As DevExpress.XtraCharts.SideBySideBarSeriesLabel = New DevExpress.XtraCharts.SideBySideBarSeriesLabel()
        Me.SplitContainerControl1 = New Libs.JS_SplitContainerControl()
        Me.JS_PrintBar1 = New Libs.JS_PrintBar()
        Me.AP_iData1 = New AP.AP_iData()
        Me.AP_JobListed = New AP.AP_PrintListed()
        Me.AP_ProjListed = New AP.AP_PrintListed()
        Me.AP_AcctListed = New AP.AP_PrintListed()
        Me.AP_Branch1 = New AP.AP_Branch()
        Me.AP_PeriodList1 = New AP.AP_PeriodList()
        Me.SplitContainerControl2 = New Libs.JS_SplitContainerControl()
        Me.PivotGridControl1 = New DevExpress.XtraPivotGrid.PivotGridControl()
        Me.ChartControl1 = New DevExpress.XtraCharts.ChartControl()
        Me.AP_CostListed1 = New AP.AP_PrintListed()
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl1.SuspendLayout()
        CType(Me.SplitContainerControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl2.SuspendLayout()
        CType(Me.PivotGridControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ChartControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(XyDiagram1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Series1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(SideBySideBarSeriesLabel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SplitContainerControl1
        '
        Me.SplitContainerControl1.CollapsePanel = DevExpress.XtraEditors.SplitCollapsePanel.Panel1
        Me.SplitContainerControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerControl1.Location = New System.Drawing.Point(3, 3)
        Me.SplitContainerControl1.Name = "SplitContainerControl1"
        '
        'SplitContainerControl1.Panel1
        '
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.JS_PrintBar1)
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.AP_iData1)
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.AP_CostListed1)
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.AP_JobListed)
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.AP_ProjListed)
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.AP_AcctListed)
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.AP_Branch1)
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.AP_PeriodList1)
        Me.SplitContainerControl1.Panel1.ShowCaption = True
        Me.SplitContainerControl1.Panel1.Text = "Panel1"
        '
        'SplitContainerControl1.Panel2
        '
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.SplitContainerControl2)
        Me.SplitContainerControl1.Panel2.Text = "Panel2"
        Me.SplitContainerControl1.Size = New System.Drawing.Size(1078, 555)
        Me.SplitContainerControl1.SplitterPosition = 364
        Me.SplitContainerControl1.TabIndex = 0
        Me.SplitContainerControl1.Text = "Sổ phát sinh đối ứng"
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
        Me.JS_PrintBar1.GridImage = CType(resources.GetObject("JS_PrintBar1.GridImage"), System.Drawing.Image)
        Me.JS_PrintBar1.GridText1 = "Xem lưới"
        Me.JS_PrintBar1.GridVisible = True
        Me.JS_PrintBar1.Location = New System.Drawing.Point(0, 424)
        Me.JS_PrintBar1.Msg = ""
        Me.JS_PrintBar1.Name = "JS_PrintBar1"
        Me.JS_PrintBar1.PivotEnable = True
        Me.JS_PrintBar1.PivotImage = CType(resources.GetObject("JS_PrintBar1.PivotImage"), System.Drawing.Image)
        Me.JS_PrintBar1.PivotText1 = "Pivot"
        Me.JS_PrintBar1.PivotVisible = True
        Me.JS_PrintBar1.PrintEnable = True
        Me.JS_PrintBar1.PrintImage = CType(resources.GetObject("JS_PrintBar1.PrintImage"), System.Drawing.Image)
        Me.JS_PrintBar1.PrintText1 = "Xem In"
        Me.JS_PrintBar1.PrintVisible = True
        Me.JS_PrintBar1.Size = New System.Drawing.Size(364, 38)
        Me.JS_PrintBar1.TabIndex = 6
        '
        'AP_iData1
        '
        Me.AP_iData1.Dock = System.Windows.Forms.DockStyle.Top
        Me.AP_iData1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AP_iData1.Location = New System.Drawing.Point(0, 370)
        Me.AP_iData1.Name = "AP_iData1"
        Me.AP_iData1.Size = New System.Drawing.Size(364, 54)
        Me.AP_iData1.TabIndex = 5
        Me.AP_iData1.TextOpt1 = "Quản trị"
        Me.AP_iData1.TextOpt2 = "Tài chính"
        Me.AP_iData1.TextTitle = "Lớp dữ liệu"
        Me.AP_iData1.Value = CType(1, Byte)
        '
        'AP_JobListed
        '
        Me.AP_JobListed.Dock = System.Windows.Forms.DockStyle.Top
        Me.AP_JobListed.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AP_JobListed.IsAllowListed = True
        Me.AP_JobListed.Location = New System.Drawing.Point(0, 258)
        Me.AP_JobListed.Name = "AP_JobListed"
        Me.AP_JobListed.Size = New System.Drawing.Size(364, 56)
        Me.AP_JobListed.TabIndex = 4
        Me.AP_JobListed.Text1Name = "Chọn mã TTCP:"
        Me.AP_JobListed.Text1Title = "Trung tâm chi phí:"
        '
        'AP_ProjListed
        '
        Me.AP_ProjListed.Dock = System.Windows.Forms.DockStyle.Top
        Me.AP_ProjListed.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AP_ProjListed.IsAllowListed = True
        Me.AP_ProjListed.Location = New System.Drawing.Point(0, 202)
        Me.AP_ProjListed.Name = "AP_ProjListed"
        Me.AP_ProjListed.Size = New System.Drawing.Size(364, 56)
        Me.AP_ProjListed.TabIndex = 3
        Me.AP_ProjListed.Text1Name = "Chọn mã dự án:"
        Me.AP_ProjListed.Text1Title = "Dự án"
        '
        'AP_AcctListed
        '
        Me.AP_AcctListed.Dock = System.Windows.Forms.DockStyle.Top
        Me.AP_AcctListed.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AP_AcctListed.IsAllowListed = True
        Me.AP_AcctListed.Location = New System.Drawing.Point(0, 146)
        Me.AP_AcctListed.Name = "AP_AcctListed"
        Me.AP_AcctListed.Size = New System.Drawing.Size(364, 56)
        Me.AP_AcctListed.TabIndex = 2
        Me.AP_AcctListed.Text1Name = "Chọn Tài khoản:"
        Me.AP_AcctListed.Text1Title = "Tài khoản"
        '
        'AP_Branch1
        '
        Me.AP_Branch1.Dock = System.Windows.Forms.DockStyle.Top
        Me.AP_Branch1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AP_Branch1.IsBranch = False
        Me.AP_Branch1.IsBranchEnable = True
        Me.AP_Branch1.Location = New System.Drawing.Point(0, 58)
        Me.AP_Branch1.Name = "AP_Branch1"
        Me.AP_Branch1.Size = New System.Drawing.Size(364, 88)
        Me.AP_Branch1.TabIndex = 1
        Me.AP_Branch1.TextCheck = "In nhóm theo từng Đơn vị"
        Me.AP_Branch1.TextName = "Chọn đơn vị:"
        Me.AP_Branch1.TextTitle = "Đơn vị"
        '
        'AP_PeriodList1
        '
        Me.AP_PeriodList1.Dock = System.Windows.Forms.DockStyle.Top
        Me.AP_PeriodList1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AP_PeriodList1.iRange = CType(0, Byte)
        Me.AP_PeriodList1.Location = New System.Drawing.Point(0, 0)
        Me.AP_PeriodList1.Name = "AP_PeriodList1"
        Me.AP_PeriodList1.PeriodID1Enable = True
        Me.AP_PeriodList1.PeriodID2Enable = True
        Me.AP_PeriodList1.Size = New System.Drawing.Size(364, 58)
        Me.AP_PeriodList1.TabIndex = 0
        Me.AP_PeriodList1.TransID = ""
        '
        'SplitContainerControl2
        '
        Me.SplitContainerControl2.CollapsePanel = DevExpress.XtraEditors.SplitCollapsePanel.Panel2
        Me.SplitContainerControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerControl2.FixedPanel = DevExpress.XtraEditors.SplitFixedPanel.Panel2
        Me.SplitContainerControl2.Horizontal = False
        Me.SplitContainerControl2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainerControl2.Name = "SplitContainerControl2"
        '
        'SplitContainerControl2.Panel1
        '
        Me.SplitContainerControl2.Panel1.Controls.Add(Me.PivotGridControl1)
        Me.SplitContainerControl2.Panel1.Text = "Panel1"
        '
        'SplitContainerControl2.Panel2
        '
        Me.SplitContainerControl2.Panel2.Controls.Add(Me.ChartControl1)
        Me.SplitContainerControl2.Panel2.Text = "Panel2"
        Me.SplitContainerControl2.Size = New System.Drawing.Size(709, 555)
        Me.SplitContainerControl2.SplitterPosition = 250
        Me.SplitContainerControl2.TabIndex = 3
        Me.SplitContainerControl2.Text = ""
        '
        'PivotGridControl1
        '
        Me.PivotGridControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PivotGridControl1.Location = New System.Drawing.Point(0, 0)
        Me.PivotGridControl1.Name = "PivotGridControl1"
        Me.PivotGridControl1.Size = New System.Drawing.Size(709, 300)
        Me.PivotGridControl1.TabIndex = 0
        '
        'ChartControl1
        '
        Me.ChartControl1.DataSource = Me.PivotGridControl1
        XyDiagram1.AxisX.Visibility = DevExpress.Utils.DefaultBoolean.[True]
        XyDiagram1.AxisX.VisibleInPanesSerializable = "-1"
        XyDiagram1.AxisY.Label.TextPattern = "{V:n0}"
        XyDiagram1.AxisY.Visibility = DevExpress.Utils.DefaultBoolean.[True]
        XyDiagram1.AxisY.VisibleInPanesSerializable = "-1"
        Me.ChartControl1.Diagram = XyDiagram1
        Me.ChartControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ChartControl1.Legend.MaxHorizontalPercentage = 30.0R
        Me.ChartControl1.Legend.Name = "Default Legend"
        Me.ChartControl1.Legend.UseCheckBoxes = True
        Me.ChartControl1.Legend.Visibility = DevExpress.Utils.DefaultBoolean.[True]
        Me.ChartControl1.Location = New System.Drawing.Point(0, 0)
        Me.ChartControl1.Name = "ChartControl1"
        Me.ChartControl1.SeriesDataMember = "Series"
        Series1.Name = "Series 1"
        Series1.Points.AddRange(New DevExpress.XtraCharts.SeriesPoint() {SeriesPoint1, SeriesPoint2, SeriesPoint3, SeriesPoint4, SeriesPoint5})
        Me.ChartControl1.SeriesSerializable = New DevExpress.XtraCharts.Series() {Series1}
        Me.ChartControl1.SeriesTemplate.ArgumentDataMember = "Arguments"
        Me.ChartControl1.SeriesTemplate.ArgumentScaleType = DevExpress.XtraCharts.ScaleType.Qualitative
        SideBySideBarSeriesLabel1.TextPattern = "{V:n0}"
        Me.ChartControl1.SeriesTemplate.Label = SideBySideBarSeriesLabel1
        Me.ChartControl1.SeriesTemplate.LabelsVisibility = DevExpress.Utils.DefaultBoolean.[True]
        Me.ChartControl1.SeriesTemplate.ToolTipPointPattern = "{V:n0}"
        Me.ChartControl1.SeriesTemplate.ToolTipSeriesPattern = "{S:n0}"
        Me.ChartControl1.SeriesTemplate.ValueDataMembersSerializable = "Values"
        Me.ChartControl1.Size = New System.Drawing.Size(709, 250)
        Me.ChartControl1.TabIndex = 1
        '
        'AP_CostListed1
        '
        Me.AP_CostListed1.Dock = System.Windows.Forms.DockStyle.Top
        Me.AP_CostListed1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AP_CostListed1.IsAllowListed = True
        Me.AP_CostListed1.Location = New System.Drawing.Point(0, 314)
        Me.AP_CostListed1.Name = "AP_CostListed1"
        Me.AP_CostListed1.Size = New System.Drawing.Size(364, 56)
        Me.AP_CostListed1.TabIndex = 7
        Me.AP_CostListed1.Text1Name = "Chọn mục phí:"
        Me.AP_CostListed1.Text1Title = "Khoản mục phí"
        '
        'GA_rptCosting9
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1084, 561)
        Me.Controls.Add(Me.SplitContainerControl1)
        Me.IsShowed = False
        Me.Name = "GA_rptCosting9"
        Me.Text = "Phân tích chi phí"
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl1.ResumeLayout(False)
        CType(Me.SplitContainerControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl2.ResumeLayout(False)
        CType(Me.PivotGridControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(XyDiagram1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Series1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(SideBySideBarSeriesLabel1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ChartControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents SplitContainerControl1 As Libs.JS_SplitContainerControl
    Friend WithEvents JS_PrintBar1 As Libs.JS_PrintBar
    Friend WithEvents AP_AcctListed As AP.AP_PrintListed
    Friend WithEvents AP_Branch1 As AP.AP_Branch
    Friend WithEvents AP_iData1 As AP.AP_iData
    Friend WithEvents AP_JobListed As AP.AP_PrintListed
    Friend WithEvents AP_ProjListed As AP.AP_PrintListed
    Friend WithEvents AP_PeriodList1 As AP.AP_PeriodList
    Friend WithEvents SplitContainerControl2 As Libs.JS_SplitContainerControl
    Friend WithEvents PivotGridControl1 As DevExpress.XtraPivotGrid.PivotGridControl
    Friend WithEvents ChartControl1 As DevExpress.XtraCharts.ChartControl
    Friend WithEvents AP_CostListed1 As AP.AP_PrintListed
End Class
