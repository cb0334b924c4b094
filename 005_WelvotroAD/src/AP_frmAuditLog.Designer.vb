<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AP_frmAuditLog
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AP_frmAuditLog))
        Me.SplitContainerControl1 = New DevExpress.XtraEditors.SplitContainerControl()
        Me.dgcList = New Welvotro.Libs.JS_GridControl()
        Me.dgvList = New Welvotro.Libs.JS_GridView()
        Me.JS_FindBar1 = New Welvotro.Libs.JS_FindBar()
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl1.SuspendLayout()
        CType(Me.dgcList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SplitContainerControl1
        '
        Me.SplitContainerControl1.CollapsePanel = DevExpress.XtraEditors.SplitCollapsePanel.Panel2
        Me.SplitContainerControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerControl1.FixedPanel = DevExpress.XtraEditors.SplitFixedPanel.Panel2
        Me.SplitContainerControl1.IsSplitterFixed = True
        Me.SplitContainerControl1.Location = New System.Drawing.Point(3, 3)
        Me.SplitContainerControl1.Name = "SplitContainerControl1"
        '
        'SplitContainerControl1.Panel1
        '
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.dgcList)
        Me.SplitContainerControl1.Panel1.Text = "Panel1"
        '
        'SplitContainerControl1.Panel2
        '
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.JS_FindBar1)
        Me.SplitContainerControl1.Panel2.Text = "Panel2"
        Me.SplitContainerControl1.Size = New System.Drawing.Size(1026, 615)
        Me.SplitContainerControl1.SplitterPosition = 265
        Me.SplitContainerControl1.TabIndex = 0
        Me.SplitContainerControl1.Text = ""
        '
        'dgcList
        '
        Me.dgcList.Location = New System.Drawing.Point(44, 123)
        Me.dgcList.MainView = Me.dgvList
        Me.dgcList.Name = "dgcList"
        Me.dgcList.Size = New System.Drawing.Size(467, 215)
        Me.dgcList.TabIndex = 0
        Me.dgcList.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvList})
        '
        'dgvList
        '
        Me.dgvList.GridControl = Me.dgcList
        Me.dgvList.GridID = Nothing
        Me.dgvList.Name = "dgvList"
        '
        'JS_FindBar1
        '
        Me.JS_FindBar1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_FindBar1.Appearance.Options.UseFont = True
        Me.JS_FindBar1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.JS_FindBar1.Except = ""
        Me.JS_FindBar1.FindID = ""
        Me.JS_FindBar1.Location = New System.Drawing.Point(0, 0)
        Me.JS_FindBar1.Name = "JS_FindBar1"
        Me.JS_FindBar1.SelectedVisible = False
        Me.JS_FindBar1.Size = New System.Drawing.Size(309, 615)
        Me.JS_FindBar1.TabIndex = 0
        Me.JS_FindBar1.Where = Nothing
        '
        'AP_frmAuditLog
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1032, 621)
        Me.Controls.Add(Me.SplitContainerControl1)
        Me.IsShowed = False
        Me.Name = "AP_frmAuditLog"
        Me.Text = "Lịch sử truy cập"
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl1.ResumeLayout(False)
        CType(Me.dgcList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents SplitContainerControl1 As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents JS_FindBar1 As Libs.JS_FindBar
    Friend WithEvents dgcList As Libs.JS_GridControl
    Friend WithEvents dgvList As Libs.JS_GridView
End Class
