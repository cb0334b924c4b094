<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AD_ucHRM2
    Inherits DevExpress.XtraEditors.XtraUserControl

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
Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AD_ucHRM2))
Dim XyDiagram1 As DevExpress.XtraCharts.XYDiagram = New DevExpress.XtraCharts.XYDiagram()
Dim Series1 As DevExpress.XtraCharts.Series = New DevExpress.XtraCharts.Series()
Dim SeriesPoint1 As DevExpress.XtraCharts.SeriesPoint = New DevExpress.XtraCharts.SeriesPoint("2016|07", New Object() {CType(100, Double)})
Dim SeriesPoint2 As DevExpress.XtraCharts.SeriesPoint = New DevExpress.XtraCharts.SeriesPoint("2016|08", New Object() {CType(120, Double)})
Dim Series2 As DevExpress.XtraCharts.Series = New DevExpress.XtraCharts.Series()
Dim SeriesPoint3 As DevExpress.XtraCharts.SeriesPoint = New DevExpress.XtraCharts.SeriesPoint("2016|07", New Object() {CType(10, Double)})
Dim SeriesPoint4 As DevExpress.XtraCharts.SeriesPoint = New DevExpress.XtraCharts.SeriesPoint("2016|08", New Object() {CType(15, Double)})
Dim Series3 As DevExpress.XtraCharts.Series = New DevExpress.XtraCharts.Series()
Dim SeriesPoint5 As DevExpress.XtraCharts.SeriesPoint = New DevExpress.XtraCharts.SeriesPoint("2016|07", New Object() {CType(12, Double)})
Dim SeriesPoint6 As DevExpress.XtraCharts.SeriesPoint = New DevExpress.XtraCharts.SeriesPoint("2016|08", New Object() {CType(19, Double)})
Me.flpOption = New DevExpress.Utils.FlyoutPanel()
Me.LabelControl2 = New Welvotro.Libs.JS_Label()
Me.LabelControl1 = New Welvotro.Libs.JS_Label()
Me.btnOK = New Welvotro.Libs.JS_Button()
Me.cmbPeriodID2 = New Welvotro.Libs.JS_Combo()
Me.cmbPeriodID1 = New Welvotro.Libs.JS_Combo()
Me.ChartControl1 = New DevExpress.XtraCharts.ChartControl()
CType(Me.flpOption, System.ComponentModel.ISupportInitialize).BeginInit()
Me.flpOption.SuspendLayout()
CType(Me.cmbPeriodID2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
CType(Me.cmbPeriodID1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
CType(Me.ChartControl1, System.ComponentModel.ISupportInitialize).BeginInit()
CType(XyDiagram1, System.ComponentModel.ISupportInitialize).BeginInit()
CType(Series1, System.ComponentModel.ISupportInitialize).BeginInit()
CType(Series2, System.ComponentModel.ISupportInitialize).BeginInit()
CType(Series3, System.ComponentModel.ISupportInitialize).BeginInit()
Me.SuspendLayout()
'
'flpOption
'
Me.flpOption.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.flpOption.Appearance.Options.UseFont = True
Me.flpOption.Controls.Add(Me.LabelControl2)
Me.flpOption.Controls.Add(Me.LabelControl1)
Me.flpOption.Controls.Add(Me.btnOK)
Me.flpOption.Controls.Add(Me.cmbPeriodID2)
Me.flpOption.Controls.Add(Me.cmbPeriodID1)
Me.flpOption.Location = New System.Drawing.Point(267, 20)
Me.flpOption.Name = "flpTools"
Me.flpOption.Options.AnchorType = DevExpress.Utils.Win.PopupToolWindowAnchor.TopRight
Me.flpOption.Options.AnimationType = DevExpress.Utils.Win.PopupToolWindowAnimation.Fade
Me.flpOption.OptionsBeakPanel.BeakLocation = DevExpress.Utils.BeakPanelBeakLocation.Bottom
Me.flpOption.OwnerControl = Me.ChartControl1
Me.flpOption.Size = New System.Drawing.Size(125, 228)
Me.flpOption.TabIndex = 2
'
'LabelControl2
'
Me.LabelControl2.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.LabelControl2.Appearance.Options.UseFont = True
Me.LabelControl2.Location = New System.Drawing.Point(9, 52)
Me.LabelControl2.Name = "LabelControl2"
Me.LabelControl2.Size = New System.Drawing.Size(26, 14)
Me.LabelControl2.TabIndex = 4
Me.LabelControl2.Text = "Đến:"
'
'LabelControl1
'
Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.LabelControl1.Appearance.Options.UseFont = True
Me.LabelControl1.Location = New System.Drawing.Point(9, 24)
Me.LabelControl1.Name = "LabelControl1"
Me.LabelControl1.Size = New System.Drawing.Size(20, 14)
Me.LabelControl1.TabIndex = 3
Me.LabelControl1.Text = "Từ:"
'
'btnOK
'
Me.btnOK.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.btnOK.Appearance.Options.UseFont = True
Me.btnOK.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Hide
Me.btnOK.ImageOptions.Image = CType(resources.GetObject("btnOK.ImageOptions.Image"), System.Drawing.Image)
Me.btnOK.IsCanEdit = False
Me.btnOK.Location = New System.Drawing.Point(9, 76)
Me.btnOK.MenuStrip = Nothing
Me.btnOK.Name = "btnOK"
Me.btnOK.Size = New System.Drawing.Size(105, 25)
Me.btnOK.TabIndex = 2
Me.btnOK.Text = "Xem"
'
'cmbPeriodID2
'
Me.cmbPeriodID2.ComboID = ""
Me.cmbPeriodID2.DataSource = Nothing
Me.cmbPeriodID2.EditValue = ""
Me.cmbPeriodID2.EnterMoveNextControl = True
Me.cmbPeriodID2.IsCanEdit = False
Me.cmbPeriodID2.IsMenuHide = False
Me.cmbPeriodID2.Location = New System.Drawing.Point(39, 47)
Me.cmbPeriodID2.MenuID = ""
Me.cmbPeriodID2.Name = "cmbPeriodID2"
Me.cmbPeriodID2.Properties.AcceptEditorTextAsNewValue = DevExpress.Utils.DefaultBoolean.[False]
Me.cmbPeriodID2.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
Me.cmbPeriodID2.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
Me.cmbPeriodID2.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.cmbPeriodID2.Properties.Appearance.Options.UseFont = True
Me.cmbPeriodID2.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
Me.cmbPeriodID2.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
Me.cmbPeriodID2.Properties.DropDownRows = 10
Me.cmbPeriodID2.Properties.UseDropDownRowsAsMaxCount = True
Me.cmbPeriodID2.Size = New System.Drawing.Size(75, 20)
Me.cmbPeriodID2.TabIndex = 1
'
'cmbPeriodID1
'
Me.cmbPeriodID1.ComboID = ""
Me.cmbPeriodID1.DataSource = Nothing
Me.cmbPeriodID1.EditValue = ""
Me.cmbPeriodID1.EnterMoveNextControl = True
Me.cmbPeriodID1.IsCanEdit = False
Me.cmbPeriodID1.IsMenuHide = False
Me.cmbPeriodID1.Location = New System.Drawing.Point(39, 19)
Me.cmbPeriodID1.MenuID = ""
Me.cmbPeriodID1.Name = "cmbPeriodID1"
Me.cmbPeriodID1.Properties.AcceptEditorTextAsNewValue = DevExpress.Utils.DefaultBoolean.[False]
Me.cmbPeriodID1.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
Me.cmbPeriodID1.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
Me.cmbPeriodID1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.cmbPeriodID1.Properties.Appearance.Options.UseFont = True
Me.cmbPeriodID1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
Me.cmbPeriodID1.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
Me.cmbPeriodID1.Properties.DropDownRows = 10
Me.cmbPeriodID1.Properties.UseDropDownRowsAsMaxCount = True
Me.cmbPeriodID1.Size = New System.Drawing.Size(75, 20)
Me.cmbPeriodID1.TabIndex = 0
'
'ChartControl1
'
Me.ChartControl1.DataBindings = Nothing
XyDiagram1.AxisX.VisibleInPanesSerializable = "-1"
XyDiagram1.AxisY.VisibleInPanesSerializable = "-1"
Me.ChartControl1.Diagram = XyDiagram1
Me.ChartControl1.Dock = System.Windows.Forms.DockStyle.Fill
Me.ChartControl1.Legend.Name = "Default Legend"
Me.ChartControl1.Legend.Title.Text = "Biến động nhân sự"
Me.ChartControl1.Legend.Visibility = DevExpress.Utils.DefaultBoolean.[True]
Me.ChartControl1.Location = New System.Drawing.Point(0, 0)
Me.ChartControl1.Name = "ChartControl1"
Series1.ArgumentDataMember = "PeriodID"
Series1.LegendText = "Nhận vào"
Series1.Name = "Nhận vào"
Series1.Points.AddRange(New DevExpress.XtraCharts.SeriesPoint() {SeriesPoint1, SeriesPoint2})
Series2.ArgumentDataMember = "PeriodID"
Series2.LegendText = "Thôi viêc"
Series2.Name = "Thôi viêc"
Series2.Points.AddRange(New DevExpress.XtraCharts.SeriesPoint() {SeriesPoint3, SeriesPoint4})
Series3.ArgumentDataMember = "PeriodID"
Series3.LegendText = "Đang làm"
Series3.Name = "Đang làm"
Series3.Points.AddRange(New DevExpress.XtraCharts.SeriesPoint() {SeriesPoint5, SeriesPoint6})
Me.ChartControl1.SeriesSerializable = New DevExpress.XtraCharts.Series() {Series1, Series2, Series3}
Me.ChartControl1.Size = New System.Drawing.Size(408, 269)
Me.ChartControl1.TabIndex = 0
'
'AD_ucHRM2
'
Me.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Appearance.Options.UseFont = True
Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
Me.Controls.Add(Me.ChartControl1)
Me.Controls.Add(Me.flpOption)
Me.Name = "AD_ucHRM2"
Me.Size = New System.Drawing.Size(408, 269)
CType(Me.flpOption, System.ComponentModel.ISupportInitialize).EndInit()
Me.flpOption.ResumeLayout(False)
Me.flpOption.PerformLayout()
CType(Me.cmbPeriodID2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
CType(Me.cmbPeriodID1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
CType(XyDiagram1, System.ComponentModel.ISupportInitialize).EndInit()
CType(Series1, System.ComponentModel.ISupportInitialize).EndInit()
CType(Series2, System.ComponentModel.ISupportInitialize).EndInit()
CType(Series3, System.ComponentModel.ISupportInitialize).EndInit()
CType(Me.ChartControl1, System.ComponentModel.ISupportInitialize).EndInit()
Me.ResumeLayout(False)

End Sub
    Friend WithEvents ChartControl1 As DevExpress.XtraCharts.ChartControl
    Friend WithEvents flpOption As DevExpress.Utils.FlyoutPanel
    Friend WithEvents btnOK As Welvotro.Libs.JS_Button
    Friend WithEvents cmbPeriodID2 As Welvotro.Libs.JS_Combo
    Friend WithEvents cmbPeriodID1 As Welvotro.Libs.JS_Combo
    Friend WithEvents LabelControl2 As Welvotro.Libs.JS_Label
    Friend WithEvents LabelControl1 As Welvotro.Libs.JS_Label

End Class
