<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MM_ucMachineScheB1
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MM_ucMachineScheB1))
        Me.dgcStep1 = New Welvotro.Libs.JS_GridControl()
        Me.dgvStep1 = New Welvotro.Libs.JS_GridView()
        CType(Me.dgcStep1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvStep1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgcStep1
        '
        Me.dgcStep1.Location = New System.Drawing.Point(201, 72)
        Me.dgcStep1.MainView = Me.dgvStep1
        Me.dgcStep1.Name = "dgcStep1"
        Me.dgcStep1.Size = New System.Drawing.Size(400, 200)
        Me.dgcStep1.TabIndex = 1
        Me.dgcStep1.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvStep1})
        '
        'dgvStep1
        '
        Me.dgvStep1.CheckSelection = Nothing
        Me.dgvStep1.ColumnCheck = CType(resources.GetObject("dgvStep1.ColumnCheck"), System.Collections.ObjectModel.Collection(Of String))
        Me.dgvStep1.GridControl = Me.dgcStep1
        Me.dgvStep1.GridID = ""
        Me.dgvStep1.IsCopyRight = False
        Me.dgvStep1.IsCustomSelection = False
        Me.dgvStep1.IsEnterFocus = False
        Me.dgvStep1.IsRowHeader = True
        Me.dgvStep1.MenuID = ""
        Me.dgvStep1.MouseMoving = False
        Me.dgvStep1.Name = "dgvStep1"
        Me.dgvStep1.SetFocusCol = 0
        '
        'MM_ucMachineScheB1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.dgcStep1)
        Me.Name = "MM_ucMachineScheB1"
        Me.Size = New System.Drawing.Size(802, 344)
        CType(Me.dgcStep1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvStep1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgcStep1 As Libs.JS_GridControl
    Friend WithEvents dgvStep1 As Libs.JS_GridView
End Class
