<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmMain
    Inherits DevExpress.XtraEditors.XtraForm

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.AD_ucMenu1 = New Welvotro.AD.AD_ucMenu()
        Me.pnlSide = New DevExpress.XtraEditors.PanelControl()
        Me.stsMain = New System.Windows.Forms.StatusStrip()
        Me.lblStatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblSum = New System.Windows.Forms.ToolStripStatusLabel()
        Me.SuspendLayout()
        Me.AD_ucMenu1.Dock = System.Windows.Forms.DockStyle.Left
        Me.AD_ucMenu1.Name = "AD_ucMenu1"
        Me.AD_ucMenu1.Width = 260
        Me.pnlSide.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlSide.Name = "pnlSide"
        Me.pnlSide.Visible = False
        Me.pnlSide.Width = 320
        Me.stsMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblStatus, Me.lblSum})
        Me.stsMain.Name = "stsMain"
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Spring = True
        Me.lblSum.Name = "lblSum"
        Me.ClientSize = New System.Drawing.Size(1200, 760)
        Me.Controls.Add(Me.pnlSide)
        Me.Controls.Add(Me.AD_ucMenu1)
        Me.Controls.Add(Me.stsMain)
        Me.IsMdiContainer = True
        Me.Name = "frmMain"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents AD_ucMenu1 As Welvotro.AD.AD_ucMenu
    Friend WithEvents pnlSide As DevExpress.XtraEditors.PanelControl
    Friend WithEvents stsMain As System.Windows.Forms.StatusStrip
    Friend WithEvents lblStatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lblSum As System.Windows.Forms.ToolStripStatusLabel
End Class
