<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MM_ucMachineScheA2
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MM_ucMachineScheA2))
        Dim GridLevelNode1 As DevExpress.XtraGrid.GridLevelNode = New DevExpress.XtraGrid.GridLevelNode()
        Me.dgvMachine2 = New Welvotro.Libs.JS_GridView()
        Me.dgcMachine = New Welvotro.Libs.JS_GridControl()
        Me.dgvMachine1 = New Welvotro.Libs.JS_GridView()
        CType(Me.dgvMachine2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgcMachine, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvMachine1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgvMachine2
        '
        Me.dgvMachine2.CheckSelection = Nothing
        Me.dgvMachine2.ColumnCheck = CType(resources.GetObject("dgvMachine2.ColumnCheck"), System.Collections.ObjectModel.Collection(Of String))
        Me.dgvMachine2.DetailHeight = 325
        Me.dgvMachine2.GridControl = Me.dgcMachine
        Me.dgvMachine2.GridID = ""
        Me.dgvMachine2.IsCopyRight = False
        Me.dgvMachine2.IsCustomSelection = False
        Me.dgvMachine2.IsEnterFocus = False
        Me.dgvMachine2.IsRowHeader = True
        Me.dgvMachine2.MenuID = ""
        Me.dgvMachine2.MouseMoving = False
        Me.dgvMachine2.Name = "dgvMachine2"
        Me.dgvMachine2.SetFocusCol = 0
        '
        'dgcMachine
        '
        Me.dgcMachine.Dock = System.Windows.Forms.DockStyle.Fill
        GridLevelNode1.LevelTemplate = Me.dgvMachine2
        GridLevelNode1.RelationName = "Machine"
        Me.dgcMachine.LevelTree.Nodes.AddRange(New DevExpress.XtraGrid.GridLevelNode() {GridLevelNode1})
        Me.dgcMachine.Location = New System.Drawing.Point(0, 0)
        Me.dgcMachine.MainView = Me.dgvMachine1
        Me.dgcMachine.Name = "dgcMachine"
        Me.dgcMachine.Size = New System.Drawing.Size(686, 315)
        Me.dgcMachine.TabIndex = 2
        Me.dgcMachine.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvMachine1, Me.dgvMachine2})
        '
        'dgvMachine1
        '
        Me.dgvMachine1.CheckSelection = Nothing
        Me.dgvMachine1.ColumnCheck = CType(resources.GetObject("dgvMachine1.ColumnCheck"), System.Collections.ObjectModel.Collection(Of String))
        Me.dgvMachine1.DetailHeight = 325
        Me.dgvMachine1.GridControl = Me.dgcMachine
        Me.dgvMachine1.GridID = ""
        Me.dgvMachine1.IsCopyRight = False
        Me.dgvMachine1.IsCustomSelection = False
        Me.dgvMachine1.IsEnterFocus = False
        Me.dgvMachine1.IsRowHeader = True
        Me.dgvMachine1.MenuID = ""
        Me.dgvMachine1.MouseMoving = False
        Me.dgvMachine1.Name = "dgvMachine1"
        Me.dgvMachine1.SetFocusCol = 0
        '
        'MM_ucMachineScheA2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.dgcMachine)
        Me.Name = "MM_ucMachineScheA2"
        Me.Size = New System.Drawing.Size(686, 315)
        CType(Me.dgvMachine2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgcMachine, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvMachine1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgcMachine As Libs.JS_GridControl
    Friend WithEvents dgvMachine2 As Libs.JS_GridView
    Friend WithEvents dgvMachine1 As Libs.JS_GridView
End Class
