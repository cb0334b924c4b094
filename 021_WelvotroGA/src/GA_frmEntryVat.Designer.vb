<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class GA_frmEntryVat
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(GA_frmEntryVat))
        Me.cmbVatAcctID1 = New Welvotro.Libs.JS_Combo()
        Me.JS_Label1 = New Welvotro.Libs.JS_Label()
        Me.JS_PrintBar1 = New Welvotro.Libs.JS_PrintBar()
        Me.JS_PanelControl1 = New Welvotro.Libs.JS_PanelControl()
        Me.JS_Label2 = New Welvotro.Libs.JS_Label()
        Me.cmbVatAcctID2 = New Welvotro.Libs.JS_Combo()
        CType(Me.cmbVatAcctID1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.JS_PanelControl1.SuspendLayout()
        CType(Me.cmbVatAcctID2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmbVatAcctID1
        '
        Me.cmbVatAcctID1.ComboID = ""
        Me.cmbVatAcctID1.DataSource = Nothing
        Me.cmbVatAcctID1.EditValue = ""
        Me.cmbVatAcctID1.EnterMoveNextControl = True
        Me.cmbVatAcctID1.IsCanEdit = False
        Me.cmbVatAcctID1.IsMenuHide = False
        Me.cmbVatAcctID1.Location = New System.Drawing.Point(181, 15)
        Me.cmbVatAcctID1.MenuID = ""
        Me.cmbVatAcctID1.Name = "cmbVatAcctID1"
        Me.cmbVatAcctID1.Properties.AcceptEditorTextAsNewValue = DevExpress.Utils.DefaultBoolean.[False]
        Me.cmbVatAcctID1.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbVatAcctID1.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbVatAcctID1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbVatAcctID1.Properties.Appearance.Options.UseFont = True
        Me.cmbVatAcctID1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbVatAcctID1.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbVatAcctID1.Properties.DropDownRows = 10
        Me.cmbVatAcctID1.Properties.UseDropDownRowsAsMaxCount = True
        Me.cmbVatAcctID1.Size = New System.Drawing.Size(100, 20)
        Me.cmbVatAcctID1.TabIndex = 1
        '
        'JS_Label1
        '
        Me.JS_Label1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label1.Appearance.Options.UseFont = True
        Me.JS_Label1.Location = New System.Drawing.Point(15, 18)
        Me.JS_Label1.Name = "JS_Label1"
        Me.JS_Label1.Size = New System.Drawing.Size(160, 14)
        Me.JS_Label1.TabIndex = 0
        Me.JS_Label1.Text = "Tài khoản thuế Vat mua vào:"
        Me.JS_Label1.Text1 = Nothing
        Me.JS_Label1.Text2 = Nothing
        '
        'JS_PrintBar1
        '
        Me.JS_PrintBar1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_PrintBar1.Appearance.Options.UseFont = True
        Me.JS_PrintBar1.CloseEnable = True
        Me.JS_PrintBar1.CloseImage = CType(resources.GetObject("JS_PrintBar1.CloseImage"), System.Drawing.Image)
        Me.JS_PrintBar1.CloseText1 = "Đóng"
        Me.JS_PrintBar1.CloseText2 = "Close"
        Me.JS_PrintBar1.CloseVisible = True
        Me.JS_PrintBar1.GridEnable = True
        Me.JS_PrintBar1.GridImage = CType(resources.GetObject("JS_PrintBar1.GridImage"), System.Drawing.Image)
        Me.JS_PrintBar1.GridText1 = "Xem lưới"
        Me.JS_PrintBar1.GridText2 = "Grid"
        Me.JS_PrintBar1.GridVisible = False
        Me.JS_PrintBar1.Location = New System.Drawing.Point(18, 93)
        Me.JS_PrintBar1.Msg = ""
        Me.JS_PrintBar1.Name = "JS_PrintBar1"
        Me.JS_PrintBar1.PivotEnable = True
        Me.JS_PrintBar1.PivotImage = CType(resources.GetObject("JS_PrintBar1.PivotImage"), System.Drawing.Image)
        Me.JS_PrintBar1.PivotText1 = "Pivot"
        Me.JS_PrintBar1.PivotText2 = "Pivot"
        Me.JS_PrintBar1.PivotVisible = False
        Me.JS_PrintBar1.PrintEnable = True
        Me.JS_PrintBar1.PrintImage = My.Resources.Resources.Notes2
        Me.JS_PrintBar1.PrintText1 = "Thực hiện"
        Me.JS_PrintBar1.PrintText2 = "Execute"
        Me.JS_PrintBar1.PrintVisible = True
        Me.JS_PrintBar1.Size = New System.Drawing.Size(297, 38)
        Me.JS_PrintBar1.TabIndex = 1
        '
        'JS_PanelControl1
        '
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label2)
        Me.JS_PanelControl1.Controls.Add(Me.cmbVatAcctID2)
        Me.JS_PanelControl1.Controls.Add(Me.JS_Label1)
        Me.JS_PanelControl1.Controls.Add(Me.cmbVatAcctID1)
        Me.JS_PanelControl1.IsCanEdit = False
        Me.JS_PanelControl1.Location = New System.Drawing.Point(18, 12)
        Me.JS_PanelControl1.Name = "JS_PanelControl1"
        Me.JS_PanelControl1.Size = New System.Drawing.Size(297, 75)
        Me.JS_PanelControl1.TabIndex = 0
        Me.JS_PanelControl1.Value = CType(0, Byte)
        '
        'JS_Label2
        '
        Me.JS_Label2.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JS_Label2.Appearance.Options.UseFont = True
        Me.JS_Label2.Location = New System.Drawing.Point(15, 43)
        Me.JS_Label2.Name = "JS_Label2"
        Me.JS_Label2.Size = New System.Drawing.Size(148, 14)
        Me.JS_Label2.TabIndex = 2
        Me.JS_Label2.Text = "Tài khoản thuế Vat bán ra:"
        Me.JS_Label2.Text1 = Nothing
        Me.JS_Label2.Text2 = Nothing
        '
        'cmbVatAcctID2
        '
        Me.cmbVatAcctID2.ComboID = ""
        Me.cmbVatAcctID2.DataSource = Nothing
        Me.cmbVatAcctID2.EditValue = ""
        Me.cmbVatAcctID2.EnterMoveNextControl = True
        Me.cmbVatAcctID2.IsCanEdit = False
        Me.cmbVatAcctID2.IsMenuHide = False
        Me.cmbVatAcctID2.Location = New System.Drawing.Point(181, 40)
        Me.cmbVatAcctID2.MenuID = ""
        Me.cmbVatAcctID2.Name = "cmbVatAcctID2"
        Me.cmbVatAcctID2.Properties.AcceptEditorTextAsNewValue = DevExpress.Utils.DefaultBoolean.[False]
        Me.cmbVatAcctID2.Properties.AllowDropDownWhenReadOnly = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbVatAcctID2.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.cmbVatAcctID2.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbVatAcctID2.Properties.Appearance.Options.UseFont = True
        Me.cmbVatAcctID2.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbVatAcctID2.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbVatAcctID2.Properties.DropDownRows = 10
        Me.cmbVatAcctID2.Properties.UseDropDownRowsAsMaxCount = True
        Me.cmbVatAcctID2.Size = New System.Drawing.Size(100, 20)
        Me.cmbVatAcctID2.TabIndex = 3
        '
        'GA_frmEntryVat
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(331, 147)
        Me.Controls.Add(Me.JS_PanelControl1)
        Me.Controls.Add(Me.JS_PrintBar1)
        Me.IsShowed = False
        Me.Name = "GA_frmEntryVat"
        Me.Text = "Tài khoản thuế Vat"
        CType(Me.cmbVatAcctID1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JS_PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.JS_PanelControl1.ResumeLayout(False)
        Me.JS_PanelControl1.PerformLayout()
        CType(Me.cmbVatAcctID2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents cmbVatAcctID1 As Welvotro.Libs.JS_Combo
    Friend WithEvents JS_Label1 As Welvotro.Libs.JS_Label
    Friend WithEvents JS_PrintBar1 As Welvotro.Libs.JS_PrintBar
    Friend WithEvents JS_PanelControl1 As Welvotro.Libs.JS_PanelControl
    Friend WithEvents JS_Label2 As Welvotro.Libs.JS_Label
    Friend WithEvents cmbVatAcctID2 As Welvotro.Libs.JS_Combo
End Class
