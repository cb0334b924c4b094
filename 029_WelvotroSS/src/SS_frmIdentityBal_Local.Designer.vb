<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SS_frmIdentityBal_Local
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
        Me.components = New System.ComponentModel.Container()
        Me.JS_PanelControl1 = New Welvotro.Libs.JS_PanelControl()
        Me.txtIdentityID = New Welvotro.Libs.JS_TextBox()
        Me.JS_Label1 = New Welvotro.Libs.JS_Label()
        Me.dgcLocal = New Welvotro.Libs.JS_GridControl()
        Me.dgvLocal = New Welvotro.Libs.JS_GridView()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_PanelControl1.SuspendLayout()
        CType(Me.txtIdentityID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgcLocal, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvLocal, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'JS_PanelControl1
        '
        Me.JS_PanelControl1.Controls.Add(Me.txtIdentityID)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label1)
        Me.JS_PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.JS_PanelControl1.IsCanEdit = False
        Me.JS_PanelControl1.Location = New System.Drawing.Point(3, 3)
        Me.JS_PanelControl1.Name = "JS_PanelControl1"
        Me.JS_PanelControl1.Size = New System.Drawing.Size(674, 44)
        Me.JS_PanelControl1.TabIndex = 0
        Me.JS_PanelControl1.Value = CType(0, Byte)
        '
        'txtIdentityID
        '
        Me.txtIdentityID.EditValue = ""
        Me.txtIdentityID.Enabled = False
        Me.txtIdentityID.EnterMoveNextControl = True
        Me.txtIdentityID.IsASCII = False
        Me.txtIdentityID.IsCanEdit = False
        Me.txtIdentityID.Location = New System.Drawing.Point(98, 12)
        Me.txtIdentityID.Name = "txtIdentityID"
        Me.txtIdentityID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIdentityID.Properties.Appearance.Options.UseFont = True
        Me.txtIdentityID.Size = New System.Drawing.Size(150, 20)
        Me.txtIdentityID.TabIndex = 1
        '
        'JS_Label1
        '
        Me.JS_Label1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label1.Appearance.Options.UseFont = True
        Me.JS_Label1.Location = New System.Drawing.Point(15, 15)
        Me.JS_Label1.Name = "JS_Label1"
        Me.JS_Label1.Size = New System.Drawing.Size(77, 14)
        Me.JS_Label1.TabIndex = 0
        Me.JS_Label1.Text = "Mã định danh:"
        '
        'dgcLocal
        '
        Me.dgcLocal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgcLocal.Location = New System.Drawing.Point(3, 47)
        Me.dgcLocal.MainView = Me.dgvLocal
        Me.dgcLocal.Name = "dgcLocal"
        Me.dgcLocal.Size = New System.Drawing.Size(674, 245)
        Me.dgcLocal.TabIndex = 1
        Me.dgcLocal.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dgvLocal})
        '
        'dgvLocal
        '
        Me.dgvLocal.GridControl = Me.dgcLocal
        Me.dgvLocal.Name = "dgvLocal"
        '
        'SS_frmIdentityBal_Local
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(680, 295)
        Me.Controls.Add(Me.dgcLocal)
        Me.Controls.Add(Me.JS_PanelControl1)
        Me.Name = "SS_frmIdentityBal_Local"
        Me.Text = "Vị trí đang chứa hàng "
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_PanelControl1.ResumeLayout(False)
        Me.JS_PanelControl1.PerformLayout()
        CType(Me.txtIdentityID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgcLocal, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvLocal, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents JS_PanelControl1 As Welvotro.Libs.JS_PanelControl
    Friend WithEvents txtIdentityID As Welvotro.Libs.JS_TextBox
    Friend WithEvents JS_Label1 As Welvotro.Libs.JS_Label
    Friend WithEvents dgcLocal As Welvotro.Libs.JS_GridControl
    Friend WithEvents dgvLocal As Welvotro.Libs.JS_GridView
End Class
