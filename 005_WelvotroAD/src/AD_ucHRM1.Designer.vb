Imports DevExpress.XtraCharts
Imports DevExpress.Utils
Imports Welvotro.Libs
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class AD_ucHRM1
    Inherits DevExpress.XtraEditors.XtraUserControl

    'XtraUserControl overrides dispose to clean up the component list.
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
        Dim Series1 As DevExpress.XtraCharts.Series = New DevExpress.XtraCharts.Series()
        Dim PieSeriesLabel1 As DevExpress.XtraCharts.PieSeriesLabel = New DevExpress.XtraCharts.PieSeriesLabel()
        Dim SeriesPoint1 As DevExpress.XtraCharts.SeriesPoint = New DevExpress.XtraCharts.SeriesPoint("Nam", New Object() {CType(100.0R, Double)}, 0)
        Dim SeriesPoint2 As DevExpress.XtraCharts.SeriesPoint = New DevExpress.XtraCharts.SeriesPoint("Nữ", New Object() {CType(150.0R, Double)}, 1)
        Dim PieSeriesView1 As DevExpress.XtraCharts.PieSeriesView = New DevExpress.XtraCharts.PieSeriesView()
        Dim PieFanGrowUpAnimation1 As DevExpress.XtraCharts.PieFanGrowUpAnimation = New DevExpress.XtraCharts.PieFanGrowUpAnimation()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AD_ucHRM1))
        Me.flpOption = New DevExpress.Utils.FlyoutPanel()
        Me.btnSenior = New JS_Button()
        Me.btnAge = New JS_Button()
        Me.btnBranch = New JS_Button()
        Me.btnDepart = New JS_Button()
        Me.btnSex = New JS_Button()
        Me.ChartControl1 = New DevExpress.XtraCharts.ChartControl()
        Me.btnAca = New JS_Button()
        CType(Me.flpOption, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.flpOption.SuspendLayout()
        CType(Me.ChartControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Series1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(PieSeriesLabel1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(PieSeriesView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'flpOption
        '
        Me.flpOption.Controls.Add(Me.btnAca)
        Me.flpOption.Controls.Add(Me.btnSenior)
        Me.flpOption.Controls.Add(Me.btnAge)
        Me.flpOption.Controls.Add(Me.btnBranch)
        Me.flpOption.Controls.Add(Me.btnDepart)
        Me.flpOption.Controls.Add(Me.btnSex)
        Me.flpOption.Location = New System.Drawing.Point(257, 11)
        Me.flpOption.Name = "flpOption"
        Me.flpOption.Options.AnchorType = DevExpress.Utils.Win.PopupToolWindowAnchor.TopRight
        Me.flpOption.Options.AnimationType = DevExpress.Utils.Win.PopupToolWindowAnimation.Slide
        Me.flpOption.OptionsBeakPanel.BeakLocation = DevExpress.Utils.BeakPanelBeakLocation.Bottom
        Me.flpOption.OwnerControl = Me.ChartControl1
        Me.flpOption.Size = New System.Drawing.Size(125, 228)
        Me.flpOption.TabIndex = 1
        '
        'btnSenior
        '
        Me.btnSenior.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSenior.Appearance.Options.UseFont = True
        Me.btnSenior.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnSenior.ImageOptions.Image = CType(resources.GetObject("btnSenior.ImageOptions.Image"), System.Drawing.Image)
        Me.btnSenior.IsCanEdit = False
        Me.btnSenior.Location = New System.Drawing.Point(13, 73)
        Me.btnSenior.MenuStrip = Nothing
        Me.btnSenior.Name = "btnSenior"
        Me.btnSenior.Size = New System.Drawing.Size(99, 25)
        Me.btnSenior.TabIndex = 2
        Me.btnSenior.Text = "Thâm niên"
        '
        'btnAge
        '
        Me.btnAge.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAge.Appearance.Options.UseFont = True
        Me.btnAge.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnAge.ImageOptions.Image = CType(resources.GetObject("btnAge.ImageOptions.Image"), System.Drawing.Image)
        Me.btnAge.IsCanEdit = False
        Me.btnAge.Location = New System.Drawing.Point(13, 42)
        Me.btnAge.MenuStrip = Nothing
        Me.btnAge.Name = "btnAge"
        Me.btnAge.Size = New System.Drawing.Size(99, 25)
        Me.btnAge.TabIndex = 1
        Me.btnAge.Text = "Độ tuổi"
        '
        'btnBranch
        '
        Me.btnBranch.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBranch.Appearance.Options.UseFont = True
        Me.btnBranch.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnBranch.ImageOptions.Image = CType(resources.GetObject("btnBranch.ImageOptions.Image"), System.Drawing.Image)
        Me.btnBranch.IsCanEdit = False
        Me.btnBranch.Location = New System.Drawing.Point(13, 160)
        Me.btnBranch.MenuStrip = Nothing
        Me.btnBranch.Name = "btnBranch"
        Me.btnBranch.Size = New System.Drawing.Size(99, 25)
        Me.btnBranch.TabIndex = 5
        Me.btnBranch.Text = "Đơn vị"
        '
        'btnDepart
        '
        Me.btnDepart.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDepart.Appearance.Options.UseFont = True
        Me.btnDepart.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnDepart.ImageOptions.Image = CType(resources.GetObject("btnDepart.ImageOptions.Image"), System.Drawing.Image)
        Me.btnDepart.IsCanEdit = False
        Me.btnDepart.Location = New System.Drawing.Point(13, 131)
        Me.btnDepart.MenuStrip = Nothing
        Me.btnDepart.Name = "btnDepart"
        Me.btnDepart.Size = New System.Drawing.Size(99, 25)
        Me.btnDepart.TabIndex = 4
        Me.btnDepart.Text = "Bộ phận"
        '
        'btnSex
        '
        Me.btnSex.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSex.Appearance.Options.UseFont = True
        Me.btnSex.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnSex.ImageOptions.Image = CType(resources.GetObject("btnSex.ImageOptions.Image"), System.Drawing.Image)
        Me.btnSex.IsCanEdit = False
        Me.btnSex.Location = New System.Drawing.Point(13, 11)
        Me.btnSex.MenuStrip = Nothing
        Me.btnSex.Name = "btnSex"
        Me.btnSex.Size = New System.Drawing.Size(99, 25)
        Me.btnSex.TabIndex = 0
        Me.btnSex.Text = "Giới tính"
        '
        'ChartControl1
        '
        Me.ChartControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ChartControl1.Legend.Name = "Default Legend"
        Me.ChartControl1.Legend.Title.Text = "Giới tính"
        Me.ChartControl1.Legend.Title.Visible = True
        Me.ChartControl1.Legend.Visibility = DevExpress.Utils.DefaultBoolean.[True]
        Me.ChartControl1.Location = New System.Drawing.Point(0, 0)
        Me.ChartControl1.Name = "ChartControl1"
        Series1.ArgumentDataMember = "ArgName"
        PieSeriesLabel1.LineVisibility = DevExpress.Utils.DefaultBoolean.[False]
        PieSeriesLabel1.Position = DevExpress.XtraCharts.PieSeriesLabelPosition.Radial
        PieSeriesLabel1.TextPattern = "{A}: {V:n0} ({VP:#0.0%})"
        Series1.Label = PieSeriesLabel1
        Series1.LabelsVisibility = DevExpress.Utils.DefaultBoolean.[False]
        Series1.LegendName = "Default Legend"
        Series1.Name = "Series 1"
        Series1.Points.AddRange(New DevExpress.XtraCharts.SeriesPoint() {SeriesPoint1, SeriesPoint2})
        Series1.ToolTipEnabled = DevExpress.Utils.DefaultBoolean.[True]
        Series1.ToolTipPointPattern = "{A} : {V:#,#}"
        PieSeriesView1.Animation = PieFanGrowUpAnimation1
        Series1.View = PieSeriesView1
        Me.ChartControl1.SeriesSerializable = New DevExpress.XtraCharts.Series() {Series1}
        Me.ChartControl1.Size = New System.Drawing.Size(408, 269)
        Me.ChartControl1.TabIndex = 0
        '
        'btnAca
        '
        Me.btnAca.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAca.Appearance.Options.UseFont = True
        Me.btnAca.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Show
        Me.btnAca.ImageOptions.Image = CType(resources.GetObject("JS_Button1.ImageOptions.Image"), System.Drawing.Image)
        Me.btnAca.IsCanEdit = False
        Me.btnAca.Location = New System.Drawing.Point(13, 102)
        Me.btnAca.MenuStrip = Nothing
        Me.btnAca.Name = "btnAca"
        Me.btnAca.Size = New System.Drawing.Size(99, 25)
        Me.btnAca.TabIndex = 3
        Me.btnAca.Text = "Trình độ"
        '
        'AD_ucHRM1
        '
        Me.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.flpOption)
        Me.Controls.Add(Me.ChartControl1)
        Me.Name = "AD_ucHRM1"
        Me.Size = New System.Drawing.Size(408, 269)
        CType(Me.flpOption, System.ComponentModel.ISupportInitialize).EndInit()
        Me.flpOption.ResumeLayout(False)
        CType(PieSeriesLabel1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(PieSeriesView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Series1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ChartControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ChartControl1 As ChartControl
    Friend WithEvents flpOption As FlyoutPanel
    Friend WithEvents btnBranch As JS_Button
    Friend WithEvents btnDepart As JS_Button
    Friend WithEvents btnSex As JS_Button
    Friend WithEvents btnAge As JS_Button
    Friend WithEvents btnSenior As JS_Button
    Friend WithEvents btnAca As JS_Button
End Class
