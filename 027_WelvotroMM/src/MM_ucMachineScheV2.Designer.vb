<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MM_ucMachineScheV2
    Inherits DevExpress.XtraEditors.XtraUserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim GridLevelNode1 As DevExpress.XtraGrid.GridLevelNode = New DevExpress.XtraGrid.GridLevelNode()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MM_ucMachineScheV2))
        Me.dgcPlan = New Welvotro.Libs.JS_GridControl()
        Me.dgvPlan2 = New Welvotro.Libs.JS_GridView()
        Me.dgvPlan1 = New Welvotro.Libs.JS_GridBanded()
        CType(Me.dgcPlan, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvPlan2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvPlan1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgcPlan
        '
        Me.dgcPlan.Dock = System.Windows.Forms.DockStyle.Fill
        GridLevelNode1.LevelTemplate = Me.dgvPlan2
        GridLevelNode1.RelationName = "Level1"
        Me.dgcPlan.LevelTree.Nodes.AddRange(New DevExpress.XtraGrid.GridLevelNode() {GridLevelNode1})
        Me.dgcPlan.Location = New System.Drawing.Point(0, 0)
        Me.dgcPlan.MainView = Me.dgvPlan1
        Me.dgcPlan.Name = "dgcPlan"
        Me.dgcPlan.Size = New System.Drawing.Size(744, 375)
        Me.dgcPlan.TabIndex = 2
        Me.dgcPlan.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvPlan2, Me.dgvPlan1})
        '
        'dgvPlan2
        '
        Me.dgvPlan2.CheckSelection = Nothing
        Me.dgvPlan2.ColumnCheck = CType(resources.GetObject("dgvPlan2.ColumnCheck"), System.Collections.ObjectModel.Collection(Of String))
        Me.dgvPlan2.GridControl = Me.dgcPlan
        Me.dgvPlan2.GridID = ""
        Me.dgvPlan2.IsCopyRight = False
        Me.dgvPlan2.IsCustomSelection = False
        Me.dgvPlan2.IsEnterFocus = False
        Me.dgvPlan2.IsRowHeader = True
        Me.dgvPlan2.MenuID = ""
        Me.dgvPlan2.MouseMoving = False
        Me.dgvPlan2.Name = "dgvPlan2"
        Me.dgvPlan2.SetFocusCol = 0
        '
        'dgvPlan1
        '
        Me.dgvPlan1.CheckSelection = Nothing
        Me.dgvPlan1.GridControl = Me.dgcPlan
        Me.dgvPlan1.GridID = ""
        Me.dgvPlan1.IsCustomSelection = False
        Me.dgvPlan1.MenuID = ""
        Me.dgvPlan1.Name = "dgvPlan1"
        '
        'MM_ucMachineScheV2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.dgcPlan)
        Me.Name = "MM_ucMachineScheV2"
        Me.Size = New System.Drawing.Size(744, 375)
        CType(Me.dgcPlan, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvPlan2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvPlan1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgcPlan As Welvotro.Libs.JS_GridControl
    Friend WithEvents dgvPlan2 As Welvotro.Libs.JS_GridView
    Friend WithEvents dgvPlan1 As Welvotro.Libs.JS_GridBanded
End Class
