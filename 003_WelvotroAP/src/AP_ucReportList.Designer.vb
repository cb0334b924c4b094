<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AP_ucReportList
    Inherits DevExpress.XtraEditors.XtraUserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.cmbReportID = New Welvotro.Libs.JS_Combo()
        Me.JS_Label3 = New Welvotro.Libs.JS_Label()
        Me.cmbUMID = New Welvotro.Libs.JS_Combo()
        Me.pnl = New Welvotro.Libs.JS_PanelControl()
        CType(Me.cmbReportID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbUMID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnl.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmbReportID
        '
        Me.cmbReportID.ComboID = ""
        Me.cmbReportID.DataSource = Nothing
        Me.cmbReportID.EditValue = ""
        Me.cmbReportID.EnterMoveNextControl = True
        Me.cmbReportID.IsCanEdit = False
        Me.cmbReportID.IsMenuHide = False
        Me.cmbReportID.Location = New System.Drawing.Point(59, 8)
        Me.cmbReportID.MenuID = ""
        Me.cmbReportID.Name = "cmbReportID"
        Me.cmbReportID.Properties.AcceptEditorTextAsNewValue = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbReportID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[False]
        Me.cmbReportID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.cmbReportID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbReportID.Properties.Appearance.Options.UseFont = True
        Me.cmbReportID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbReportID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbReportID.Properties.DropDownRows = 10
        Me.cmbReportID.Properties.UseDropDownRowsAsMaxCount = True
        Me.cmbReportID.Size = New System.Drawing.Size(240, 20)
        Me.cmbReportID.TabIndex = 1
        '
        'JS_Label3
        '
        Me.JS_Label3.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label3.Appearance.Options.UseFont = True
        Me.JS_Label3.Location = New System.Drawing.Point(14, 11)
        Me.JS_Label3.Name = "JS_Label3"
        Me.JS_Label3.Size = New System.Drawing.Size(39, 14)
        Me.JS_Label3.TabIndex = 0
        Me.JS_Label3.Text = "Mẫu in:"
        '
        'cmbUMID
        '
        Me.cmbUMID.ComboID = ""
        Me.cmbUMID.DataSource = Nothing
        Me.cmbUMID.EditValue = ""
        Me.cmbUMID.EnterMoveNextControl = True
        Me.cmbUMID.IsCanEdit = False
        Me.cmbUMID.IsMenuHide = False
        Me.cmbUMID.Location = New System.Drawing.Point(303, 8)
        Me.cmbUMID.MenuID = ""
        Me.cmbUMID.Name = "cmbUMID"
        Me.cmbUMID.Properties.AcceptEditorTextAsNewValue = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbUMID.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[False]
        Me.cmbUMID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.cmbUMID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbUMID.Properties.Appearance.Options.UseFont = True
        Me.cmbUMID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbUMID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbUMID.Properties.DropDownRows = 10
        Me.cmbUMID.Properties.UseDropDownRowsAsMaxCount = True
        Me.cmbUMID.Size = New System.Drawing.Size(52, 20)
        Me.cmbUMID.TabIndex = 2
        '
        'pnl
        '
        Me.pnl.Controls.Add(Me.cmbUMID)
        Me.pnl.Controls.Add(Me.cmbReportID)
        Me.pnl.Controls.Add(Me.JS_Label3)
        Me.pnl.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnl.IsCanEdit = False
        Me.pnl.Location = New System.Drawing.Point(2, 2)
        Me.pnl.Name = "pnl"
        Me.pnl.Size = New System.Drawing.Size(368, 39)
        Me.pnl.TabIndex = 3
        Me.pnl.Value = CType(0, Byte)
        '
        'AP_ucReportList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.pnl)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "AP_ucReportList"
        Me.Padding = New System.Windows.Forms.Padding(2)
        Me.Size = New System.Drawing.Size(372, 43)
        CType(Me.cmbReportID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbUMID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnl.ResumeLayout(False)
        Me.pnl.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmbReportID As Libs.JS_Combo
    Friend WithEvents JS_Label3 As Libs.JS_Label
    Friend WithEvents cmbUMID As Libs.JS_Combo
    Friend WithEvents pnl As Libs.JS_PanelControl
End Class
