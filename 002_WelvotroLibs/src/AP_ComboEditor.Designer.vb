<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class AP_ComboEditor
    Inherits JS_Form

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.dgcList = New Welvotro.Libs.JS_GridControl()
        Me.dgvList = New Welvotro.Libs.JS_GridView()
        Me.JS_ActionBar1 = New Welvotro.Libs.JS_ActionBar()
        Me.SuspendLayout()
        'dgcList
        Me.dgcList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgcList.MainView = Me.dgvList
        Me.dgcList.Name = "dgcList"
        Me.dgcList.TabIndex = 0
        Me.dgcList.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvList})
        'dgvList
        Me.dgvList.GridControl = Me.dgcList
        Me.dgvList.Name = "dgvList"
        Me.dgvList.OptionsBehavior.Editable = False
        'JS_ActionBar1
        Me.JS_ActionBar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.JS_ActionBar1.Name = "JS_ActionBar1"
        Me.JS_ActionBar1.PrintVisible = False
        Me.JS_ActionBar1.TabIndex = 1
        'AP_ComboEditor
        Me.ClientSize = New System.Drawing.Size(700, 420)
        Me.Controls.Add(Me.dgcList)
        Me.Controls.Add(Me.JS_ActionBar1)
        Me.Name = "AP_ComboEditor"
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents dgcList As Welvotro.Libs.JS_GridControl
    Friend WithEvents dgvList As Welvotro.Libs.JS_GridView
    Friend WithEvents JS_ActionBar1 As Welvotro.Libs.JS_ActionBar
End Class
