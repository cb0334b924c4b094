<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MM_ucMachineScheA1
    Inherits DevExpress.XtraEditors.XtraUserControl

    'UserControl 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
		Dim GridLevelNode1 = New DevExpress.XtraGrid.GridLevelNode()
		Me.dgcItem = New Welvotro.Libs.JS_GridControl()
		Me.dgvItem = New Welvotro.Libs.JS_GridBanded()
		CType((Me.dgcItem), System.ComponentModel.ISupportInitialize).BeginInit()
		CType((Me.dgvItem), System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'dgcItem
		'
		Me.dgcItem.Dock = System.Windows.Forms.DockStyle.Fill
		GridLevelNode1.RelationName = "Level1"
		Me.dgcItem.LevelTree.Nodes.AddRange(New DevExpress.XtraGrid.GridLevelNode() {GridLevelNode1})
		Me.dgcItem.Location = New System.Drawing.Point(0, 0)
		Me.dgcItem.MainView = Me.dgvItem
		Me.dgcItem.Name = "dgcPlan"
		Me.dgcItem.Size = New System.Drawing.Size(792, 332)
		Me.dgcItem.TabIndex = 3
		Me.dgcItem.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvItem})
		'
		'dgvItem
		'
		Me.dgvItem.CheckSelection = Nothing
		Me.dgvItem.GridControl = Me.dgcItem
		Me.dgvItem.GridID = ""
		Me.dgvItem.IsCustomSelection = False
		Me.dgvItem.MenuID = ""
		Me.dgvItem.Name = "dgvPlan1"
		'
		'MM_ucMachineScheA1
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.Controls.Add(Me.dgcItem)
		Me.Name = "MM_ucMachineScheA1"
		Me.Size = New System.Drawing.Size(792, 332)
		CType((Me.dgcItem), System.ComponentModel.ISupportInitialize).EndInit()
		CType((Me.dgvItem), System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub
	Friend WithEvents dgcItem As Libs.JS_GridControl
	Friend WithEvents dgvItem As Libs.JS_GridBanded
End Class
