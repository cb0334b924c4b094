<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MM_ucMachineScheB3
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
        Me.dgcStep3 = New Welvotro.Libs.JS_GridControl()
        Me.dgvStep3 = New Welvotro.Libs.JS_GridBanded()
        Me.dgvPlanned = New Welvotro.Libs.JS_GridView()
        CType(Me.dgcStep3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvStep3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvPlanned, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgcStep3
        '
        GridLevelNode1.LevelTemplate = Me.dgvPlanned
        GridLevelNode1.RelationName = "Machine"
        Me.dgcStep3.LevelTree.Nodes.AddRange(New DevExpress.XtraGrid.GridLevelNode() {GridLevelNode1})
        Me.dgcStep3.Location = New System.Drawing.Point(208, 84)
        Me.dgcStep3.MainView = Me.dgvStep3
        Me.dgcStep3.Name = "dgcStep3"
        Me.dgcStep3.Size = New System.Drawing.Size(400, 161)
        Me.dgcStep3.TabIndex = 2
        Me.dgcStep3.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvStep3, Me.dgvPlanned})
        '
        'dgvStep3
        '
        Me.dgvStep3.CheckSelection = Nothing
        Me.dgvStep3.GridControl = Me.dgcStep3
        Me.dgvStep3.GridID = ""
        Me.dgvStep3.IsCustomSelection = False
        Me.dgvStep3.MenuID = ""
        Me.dgvStep3.Name = "dgvStep3"
        '
        'dgvPlanned
        '
        Me.dgvPlanned.GridControl = Me.dgcStep3
        Me.dgvPlanned.Name = "GridView1"
        '
        'MM_ucMachineScheB3
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.dgcStep3)
        Me.Name = "MM_ucMachineScheB3"
        Me.Size = New System.Drawing.Size(816, 368)
        CType(Me.dgcStep3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvStep3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvPlanned, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgcStep3 As Libs.JS_GridControl
    Friend WithEvents dgvStep3 As Libs.JS_GridBanded
    Friend WithEvents dgvPlanned As Libs.JS_GridView
End Class
